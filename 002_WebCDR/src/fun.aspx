<%@ Page Language="C#" AutoEventWireup="false" Inherits="WebCDR.fun" %>
<html>
<head><title>分类</title></head>
<body>
<form id="Form1" method="post" runat="server">
  <asp:Panel id="Panel1" runat="server" />
  <asp:HyperLink id="HyperLink1" runat="server">本分类的文件</asp:HyperLink>
</form>
</body>
</html>

<%@ Page Language="C#" AutoEventWireup="false" Inherits="WebCDR.ibuy" %>
<html>
<head><title>订单</title></head>
<body>
  <asp:Label id="LBorder" runat="server" />
  <p><a href="mainform.aspx">继续选择</a></p>
</body>
</html>

<%@ Page Language="C#" AutoEventWireup="false" Inherits="WebCDR.login" %>
<html>
<head><title>会员登录</title></head>
<body>
<form id="Form1" method="post" runat="server">
  用户名：<asp:TextBox id="txtuser" runat="server" />
  密码：<asp:TextBox id="txtPWS" runat="server" TextMode="Password" />
  <asp:ImageButton id="imgOK" runat="server" AlternateText="登录" />
  <asp:ImageButton id="imgreset" runat="server" AlternateText="重填" />
  <asp:Label id="状态标签" runat="server" />
</form>
</body>
</html>

<%@ Page Language="C#" AutoEventWireup="false" Inherits="WebCDR.tem" %>
<html>
<head><title>tem</title></head>
<body></body>
</html>

<%@ Page Language="C#" %>
<html>
<head><title>如何上传</title></head>
<body>
  <p>如何上传文件：在购物车页面单击“浏览”，选择你电脑上的文件，再单击“上传”。上传的文件加入购物车，和其他文件一起刻录。</p>
  <p><a href="buybus.aspx">返回购物车</a></p>
</body>
</html>

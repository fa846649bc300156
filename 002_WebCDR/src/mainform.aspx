<%@ Page Language="C#" AutoEventWireup="false" Inherits="WebCDR.WebForm1" %>
<html>
<head><title>网吧刻录</title></head>
<body>
<form id="Form1" method="post" runat="server">
  <asp:TextBox id="TXTfindtext" runat="server" />
  <asp:Button id="BTfindok" runat="server" Text="查找" />
  <asp:ImageButton id="ImageButton5" runat="server" AlternateText="购物车" />
  <asp:ImageButton id="ImageButton7" runat="server" AlternateText="查看购物车" />
  <asp:ImageButton id="ImageButton6" runat="server" AlternateText="下订单" />
  购物车容量：<asp:Label id="LBTsizecount" runat="server" />
  <asp:Panel id="Panel1" runat="server" />
  <asp:DataGrid id="DataGrid1" runat="server" DataSource="<%# DSfile1 %>" DataMember="file" AutoGenerateColumns="False" AllowPaging="True" PageSize="10">
    <Columns>
      <asp:BoundColumn DataField="id" HeaderText="编号" />
      <asp:BoundColumn DataField="filename" HeaderText="文件名" />
      <asp:BoundColumn DataField="type" HeaderText="类型" />
      <asp:BoundColumn DataField="size1" HeaderText="大小" />
      <asp:BoundColumn DataField="about" HeaderText="说明" />
      <asp:ButtonColumn CommandName="Select" Text="选择" />
    </Columns>
  </asp:DataGrid>
</form>
</body>
</html>

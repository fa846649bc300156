<%@ Page Language="C#" AutoEventWireup="false" Inherits="WebCDR.buybus" %>
<html>
<head><title>购物车</title></head>
<body>
<form id="Form1" method="post" enctype="multipart/form-data" runat="server">
  <asp:DataGrid id="DataGrid1" runat="server" DataSource="<%# DSfile1 %>" DataMember="file" AutoGenerateColumns="False" AllowPaging="True" PageSize="10">
    <Columns>
      <asp:BoundColumn DataField="id" HeaderText="编号" />
      <asp:BoundColumn DataField="filename" HeaderText="文件名" />
      <asp:BoundColumn DataField="type" HeaderText="类型" />
      <asp:BoundColumn DataField="size1" HeaderText="大小" />
      <asp:BoundColumn DataField="about" HeaderText="说明" />
      <asp:ButtonColumn CommandName="Delete" Text="删除" />
    </Columns>
  </asp:DataGrid>
  <asp:Label id="LBnowabout" runat="server" />
  <asp:DropDownList id="DropDownList1" runat="server" AutoPostBack="True">
    <asp:ListItem>CD光盘</asp:ListItem>
    <asp:ListItem>数据光盘</asp:ListItem>
  </asp:DropDownList>
  <input id="upfile" type="file" runat="server" />
  <asp:ImageButton id="ImageButton7" runat="server" AlternateText="上传" />
  <asp:ImageButton id="ImageButton1" runat="server" AlternateText="下订单" />
  <asp:ImageButton id="ImageButton2" runat="server" AlternateText="返回" />
</form>
</body>
</html>

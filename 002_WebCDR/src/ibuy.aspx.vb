''' <summary>
''' The order: a member's cart is stored in the database's buybus table as one order, under the
''' order number Session("fileID"), which the counter loads in wincdr to burn it. A visitor who has
''' not logged in goes to login.aspx first.
''' </summary>
Public Class ibuy
    Inherits System.Web.UI.Page
    Protected WithEvents LBorder As System.Web.UI.WebControls.Label

    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Session("user") Is Nothing Then
            Response.Redirect("login.aspx", False)
            Exit Sub
        End If
        Dim 购物车 As DSfile = Session("rennenia")
        If 购物车 Is Nothing Then
            LBorder.Text = "你的购物车是空的"
            Exit Sub
        End If
        Dim init As New 初始化
        init.根目录 = MapPath("")
        init.读取初始化()
        Dim 连接 As New System.Data.OleDb.OleDbConnection(init.数据库字符串)
        Dim 命令 As New System.Data.OleDb.OleDbCommand("INSERT INTO buybus (orderID, userID, CDorData, id, filename, filedir, size1, about, type, fun) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?)", 连接)
        连接.Open()
        For Each 行 As DSfile.fileRow In 购物车.file.Rows
            命令.Parameters.Clear()
            For Each 值 As Object In New Object() {Session("fileID"), Session("user"), Session("CDorData"), 行.id, 行.filename, 行.filedir, 行.size1, 行.about, 行.type, 行.fun}
                命令.Parameters.AddWithValue("", 值)
            Next
            命令.ExecuteNonQuery()
        Next
        连接.Close()
        LBorder.Text = "你的订单号：" & Session("fileID")
        ' The order is placed: the next cart gets a new order number.
        Session.Remove("rennenia")
        Session.Remove("fileID")
    End Sub
End Class

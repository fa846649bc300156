''' <summary>
''' One category of c:\分类表.xml (nextstr, a path such as ">theroot>电影"): a link to each category
''' of the next level, and a link to the main page with the files of this category.
''' </summary>
Public Class fun
    Inherits System.Web.UI.Page
    Protected WithEvents Panel1 As System.Web.UI.WebControls.Panel
    Protected WithEvents HyperLink1 As System.Web.UI.WebControls.HyperLink

    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim nextstr As String = Trim(Request.QueryString("nextstr"))
        HyperLink1.NavigateUrl = "mainform.aspx?tepy=" & Server.UrlEncode(nextstr.Replace(">theroot", ""))
        Dim 分类表 As New 分类XML表("c:\分类表.xml")
        Dim ds As DataSet = 分类表.读出下一级分类表(nextstr)
        If ds Is Nothing Then
            Exit Sub
        End If
        For Each 行 As DataRow In ds.Tables(0).Rows
            Dim 链接 As New HyperLink
            链接.Text = 行("下一级分类")
            链接.NavigateUrl = "fun.aspx?nextstr=" & Server.UrlEncode(nextstr & ">" & 链接.Text)
            Panel1.Controls.Add(链接)
            Panel1.Controls.Add(New LiteralControl("<br>"))
        Next
    End Sub
End Class

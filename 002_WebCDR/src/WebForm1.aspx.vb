' Code-behind for the file search page: each load runs a parameterised LIKE search over the [file]
' table, binds the results to DataGrid1 and fills Panel1 with category links. Search results
' travel between requests in Session("dsfile"), and the cart lives in Session("rennenia"); both
' hold typed DSfile datasets. Paging and new searches redirect to mainform.aspx with query-string
' values, so Page_Load re-reads them and rebuilds the grid each time. Selecting a grid row copies
' that row from the stored results into the cart, then recomputes the cart size label.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Public Class WebForm1
    Inherits System.Web.UI.Page
    Protected WithEvents OleDbConnection1 As System.Data.OleDb.OleDbConnection
    Protected WithEvents ImageButton6 As System.Web.UI.WebControls.ImageButton
    Protected WithEvents ImageButton5 As System.Web.UI.WebControls.ImageButton
    Protected WithEvents Label5 As System.Web.UI.WebControls.Label
    Protected WithEvents Label6 As System.Web.UI.WebControls.Label
    Protected WithEvents HyperLink5 As System.Web.UI.WebControls.HyperLink

#Region " Web 窗体设计器生成的代码 "

    '该调用是 Web 窗体设计器所必需的。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.DSfile1 = New WebCDR.DSfile
        Me.DSfile2 = New WebCDR.DSfile
        Me.OleDbConnection1 = New System.Data.OleDb.OleDbConnection
        CType(Me.DSfile1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DSfile2, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'DSfile1
        '
        Me.DSfile1.DataSetName = "DSfile"
        Me.DSfile1.Locale = New System.Globalization.CultureInfo("zh-CN")
        Me.DSfile1.Namespace = "http://www.tempuri.org/DSfile.xsd"
        '
        'DSfile2
        '
        Me.DSfile2.DataSetName = "DSfile"
        Me.DSfile2.Locale = New System.Globalization.CultureInfo("zh-CN")
        Me.DSfile2.Namespace = "http://www.tempuri.org/DSfile.xsd"
        '
        'OleDbConnection1
        '
        Me.OleDbConnection1.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Password="""";User ID=Admin;Data Source=c:\dbCDR1" & _
        ".04.mdb;Mode=Share Deny None;Extended Properties="""";Jet OLEDB:System database=""""" & _
        ";Jet OLEDB:Registry Path="""";Jet OLEDB:Database Password="""";Jet OLEDB:Engine Type" & _
        "=5;Jet OLEDB:Database Locking Mode=1;Jet OLEDB:Global Partial Bulk Ops=2;Jet OLEDB" & _
        ":Global Bulk Transactions=1;Jet OLEDB:New Database Password="""";Jet OLEDB:Create S" & _
        "ystem Database=False;Jet OLEDB:Encrypt Database=False;Jet OLEDB:Don't Copy Locale" & _
        " on Compact=False;Jet OLEDB:Compact Without Replica Repair=False;Jet OLEDB:SFP=Fa" & _
        "lse"
        CType(Me.DSfile1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DSfile2, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    ''' <summary>
    ''' Default connection string, replaced in Page_Load whenever the 初始化 instance supplies a
    ''' non-empty 数据库字符串.
    ''' </summary>
    Private 数据库字符串 As String = "Provider=Microsoft.Jet.OLEDB.4.0;Password="""";User ID=Admin;Data Source=c:\dbCDR1" & _
        ".04.mdb;Mode=Share Deny None;Extended Properties="""";Jet OLEDB:System database=""""" & _
        ";Jet OLEDB:Registry Path="""";Jet OLEDB:Database Password="""";Jet OLEDB:Engine Type" & _
        "=5;Jet OLEDB:Database Locking Mode=1;Jet OLEDB:Global Partial Bulk Ops=2;Jet OLEDB" & _
        ":Global Bulk Transactions=1;Jet OLEDB:New Database Password="""";Jet OLEDB:Create S" & _
        "ystem Database=False;Jet OLEDB:Encrypt Database=False;Jet OLEDB:Don't Copy Locale" & _
        " on Compact=False;Jet OLEDB:Compact Without Replica Repair=False;Jet OLEDB:SFP=Fa" & _
        "lse"

    ''' <summary>
    ''' Must run before Page_Load, because InitializeComponent creates DSfile1, which findfile
    ''' fills.
    ''' </summary>
    Private Sub Page_Init(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Init
        'CODEGEN: Web 窗体设计器要求使用该方法调用
        '可以使用 Web 窗体设计器修改它。
        '不要使用代码编辑器修改它。
        InitializeComponent()
    End Sub

#End Region
    Protected WithEvents Panel1 As System.Web.UI.WebControls.Panel
    ''' <summary>
    ''' Holds the current search results that DataGrid1 binds to, and is stored in
    ''' Session("dsfile").
    ''' </summary>
    Public WithEvents DSfile1 As WebCDR.DSfile
    Protected WithEvents Label1 As System.Web.UI.WebControls.Label
    Protected WithEvents ImageButton7 As System.Web.UI.WebControls.ImageButton
    Protected WithEvents HyperLink7 As System.Web.UI.WebControls.HyperLink
    Protected WithEvents DataGrid1 As System.Web.UI.WebControls.DataGrid
    Protected WithEvents DSfile2 As WebCDR.DSfile
    Protected WithEvents HyperLink4 As System.Web.UI.WebControls.HyperLink
    Protected WithEvents IMG1 As System.Web.UI.HtmlControls.HtmlImage
    Protected WithEvents LBTsizecount As System.Web.UI.WebControls.Label
    Protected WithEvents Label2 As System.Web.UI.WebControls.Label
    Protected WithEvents Repeater1 As System.Web.UI.WebControls.Repeater
    Protected WithEvents HyperLink1 As System.Web.UI.WebControls.HyperLink
    Protected WithEvents Label3 As System.Web.UI.WebControls.Label
    Protected WithEvents Image7 As System.Web.UI.WebControls.Image
    Protected WithEvents Label4 As System.Web.UI.WebControls.Label
    Protected WithEvents TXTfindtext As System.Web.UI.WebControls.TextBox
    Protected WithEvents HyperLink3 As System.Web.UI.WebControls.HyperLink
    Protected WithEvents HyperLink2 As System.Web.UI.WebControls.HyperLink
    Protected WithEvents BTfindok As System.Web.UI.WebControls.Button
    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim init As New 初始化                      '调用初始化类
        init.根目录 = MapPath("")                       '赋值
        init.读取初始化()                               '读取初始化信息
        If init.数据库字符串 <> "" Then
            数据库字符串 = init.数据库字符串
        End If
        ' The "thefirst" flag makes this first script tag be written only once per session.
        If Session("thefirst") Is Nothing Then
            Response.Write("<script language=""javascript1.2"" src=""http://www.cdshop.example/newwin.js"">" & _
    "  </script>")
            Session.Add("thefirst", 1)
        End If

        Response.Write("<script language=""javascript1.2"" src=""http://www.cdshop.example/newwin1.js"">" & _
        "  </script>")
        ' "aboutnow" set to "return" restores the previous results from Session("dsfile") before
        ' the search below runs again.
        If Session("aboutnow") = "return" Then
            Session.Remove("aboutnow")
            DSfile1 = CType(Session("dsfile"), DSfile)
            DataGrid1.DataBind()
        End If
        ' Missing keys give Nothing, and pageindex falls back to "0". The string is converted
        ' implicitly to Int16 when findfile is called.
        Dim where As String = Request.QueryString("where")
        Dim tepy As String = Request.QueryString("tepy")
        Dim pageindex As String = Request.QueryString("pageindex")
        If pageindex = "" Then
            pageindex = "0"
        End If
        ' The query-string value "where" is passed as the filename pattern.
        findfile(where, tepy, pageindex)              '调用过程find file（）
        Dim size As Double
        size = sizeCount("rennenia")
        ' The trailing comma in the format divides by 1000, so a cart total of 2,345,678 shows as
        ' "2,346K".
        LBTsizecount.Text = size.ToString("#,##0,") + "K"
        Dim str As String = ">theroot"
        Dim funroot As New 分类XML表("c:\分类表.xml")
        Dim ds As DataSet = funroot.读出下一级分类表(str)
        If ds Is Nothing Then
            Exit Sub
        End If
        Dim fun(30) As HyperLink
        Dim i As Int32
        Dim max As Int16 = 3
        ' Limits the loop to at most four categories (indexes 0 to 3). With no rows, max becomes
        ' -1 and the loop adds nothing, but the "更多.." link is still added.
        If ds.Tables(0).Rows.Count - 1 < 3 Then
            max = ds.Tables(0).Rows.Count - 1
        End If
        For i = 0 To max
            fun(i) = New HyperLink
            fun(i).Text = ds.Tables(0).Rows(i).Item("下一级分类") & vbLf
            ' The path is the parent string plus ">" plus the link text, including the line feed
            ' that was appended to that text.
            fun(i).NavigateUrl = "fun.aspx?nextstr=" + str + ">" + fun(i).Text

            Me.Panel1.Controls.Add(fun(i))
            Me.Panel1.Controls.Add(New LiteralControl("<br>"))
            Me.Panel1.Controls.Add(New LiteralControl("<br>"))
        Next
        fun(6) = New HyperLink
        fun(6).Text = "更多.."
        fun(6).NavigateUrl = "fun.aspx?nextstr=" + str
        Me.Panel1.Controls.Add(fun(6))
    End Sub
    '显示出该页面的文件信息
    Private Sub findfile(ByVal tepy As String, ByVal pageindex As Int16)
    End Sub
    ''' <summary>
    ''' OleDb parameters are positional, so the two Add calls must stay in the same order as the ?
    ''' marks. A value of Nothing becomes "%%", which matches any non-null value. Rows with size1 of
    ''' 0 or less are excluded.
    ''' </summary>
    Private Sub findfile(ByVal filename As String, ByVal tepy As String, ByVal pageindex As Int16)
        Session.Remove("dsfile")
        Dim adapter As New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM [file]  WHERE (filename LIKE ?) AND  (fun LIKE ?) AND (size1 > 0)", 数据库字符串)
        adapter.SelectCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("filename", "%" & filename & "%"))
        adapter.SelectCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("fun", "%" & tepy & "%"))
        Dim mybuilder As New System.Data.OleDb.OleDbCommandBuilder(adapter)
        adapter.Fill(DSfile1.file)
        ' Stores the fresh results so that 添加到购物车 can find the selected row on a later postback.
        Session.Add("dsfile", DSfile1)
        DataGrid1.CurrentPageIndex = pageindex
        DataGrid1.DataBind()
    End Sub

    ''' <summary>
    ''' Redirects rather than rebinding, so the next request's Page_Load repeats the search with the
    ''' same filters and the new page index.
    ''' </summary>
    Private Sub DataGrid1_PageIndexChanged(ByVal source As Object, ByVal e As System.Web.UI.WebControls.DataGridPageChangedEventArgs) Handles DataGrid1.PageIndexChanged
        Dim where As String = Request.QueryString("where")
        Dim tepy As String = Request.QueryString("tepy")
        DataGrid1.CurrentPageIndex = e.NewPageIndex
        Response.Redirect("mainform.aspx?where=" + Server.UrlEncode(where) + "&tepy=" + Server.UrlEncode(tepy) + "&pageindex=" + CStr(e.NewPageIndex), False)
    End Sub

    ''' <summary>
    ''' The events of this grid fire after Page_Load, which has already set the size label, so it is
    ''' recomputed here once the row is added.
    ''' </summary>
    Private Sub DataGrid1_ItemCommand(ByVal source As Object, ByVal e As System.Web.UI.WebControls.DataGridCommandEventArgs) Handles DataGrid1.ItemCommand
        If e.CommandName = "Select" Then
            添加到购物车(e.Item.Cells(0).Text, "rennenia")
            Dim size As Double
            size = sizeCount("rennenia")
            LBTsizecount.Text = size.ToString("#,##0,") + "K"
        End If
    End Sub

    ''' <summary>
    ''' Sums size1 over every row in the DSfile stored under the session key, and returns 0 when
    ''' that key has no entry.
    ''' </summary>
    Private Function sizeCount(ByVal DSname As String) As Double  '求购物车总容量
        If Session(DSname) Is Nothing Then
            Return 0
        End If
        Dim total As Double
        Dim I As Int16
        Dim mydsfile As DSfile
        mydsfile = CType(Session(DSname), DSfile)
        For I = 0 To mydsfile.file.Count - 1
            total = total + mydsfile.file(I).size1
        Next
        Return total
    End Function

    ''' <summary>
    ''' Looks up the row whose id equals mainkey in Session("dsfile"); taking index (0) requires a
    ''' match. When no cart exists yet, a new one is created holding that row. Otherwise the row is
    ''' added only if its id is not already present, so each id appears in the cart once.
    ''' </summary>
    Private Sub 添加到购物车(ByVal mainkey As String, ByVal name As String)   '把主键为mainkey的文件添加到购物车
        Dim mydsfile As DSfile
        Dim rpFilter As String = "id = '" + mainkey + "'"
        Dim mydataset As DSfile = CType(Session("dsfile"), DSfile)  '重写一个实例ds为session（“dsfile”）
        mydsfile = CType(Session("rennenia"), DSfile)    '重写一个实例mydsfile为购物车session
        Dim row As DSfile.fileRow = CType(mydataset.file.Select(rpFilter)(0), DSfile.fileRow) '重新定义一个  MYDSFILE.FILE 行类 row 并从DATASET中筛选出所需行
        If mydsfile Is Nothing Then   '如果session中还没有购物车
            mydsfile = New DSfile   '定义一个新的 MYDSFILE 结构，实例化
            mydsfile.file.AddfileRow(row.id, row.filename, row.filedir, row.size1, row.about, row.type, row.fun)
            '增加一行到购物车中，采用DATASET筛选的值
            Session.Add("rennenia", mydsfile)  '把mydsfile存入购物车session
        End If
        ' Just after the cart is created, the id is already present, so this branch is skipped and
        ' the row is not added twice.
        If mydsfile.file.Select(rpFilter).Length = 0 And Not mydsfile Is Nothing Then '如果 mydsfile 中没有rpfilter（id）（id 为主键最好） 且 mydsfile不是空值
            mydsfile.file.AddfileRow(row.id, row.filename, row.filedir, row.size1, row.about, row.type, row.fun)
            Response.Write(mydsfile.file(0).fun.ToString & "ok2")
            Session.Add("rennenia", mydsfile)

        End If
    End Sub

    ''' <summary>
    ''' This handler has no Handles clause, so it runs only if it is wired up from the page markup.
    ''' </summary>
    Private Sub ImgBtbuybus_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs)
        ' Passing False lets the current request finish its page lifecycle instead of ending the
        ' response.
        Response.Redirect("buybus.aspx", False)
    End Sub

    Private Sub ImageButton5_Click(ByVal sender As System.Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles ImageButton5.Click
        Response.Redirect("buybus.aspx", False)
    End Sub

    Private Sub ImageButton6_Click(ByVal sender As System.Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles ImageButton6.Click
        Response.Redirect("ibuy.aspx", False)
    End Sub

    Private Sub BTfindok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTfindok.Click
        ' A new search sends only "where", so the category filter and page index reset to empty
        ' and 0.
        Response.Redirect("mainform.aspx?where=" + Server.UrlEncode(TXTfindtext.Text), False)
    End Sub

    Private Sub ImageButton7_Click(ByVal sender As System.Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles ImageButton7.Click
        Response.Redirect("buybus.aspx", False)
    End Sub

    Private Sub DataGrid1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGrid1.SelectedIndexChanged

    End Sub


End Class

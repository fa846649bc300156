''' <summary>
''' Web page for a disc-burning shopping cart: each session gets a serial number on first load,
''' uploads files into an upload folder under that number, and keeps its chosen files as a DSfile
''' data set in session key "rennenia". Page_Load runs before any button or grid event, so it sets
''' 根目录 and, through 显示购物车清单, points DSfile1 at the session cart that the handlers then change.
''' After each change the grid is rebound and the label shows sizeCount's verdict for the audio-CD
''' or data-disc choice in the drop-down. The checkout and return buttons leave the cart in session
''' and redirect.
''' </summary>
Public Class buybus
    Inherits System.Web.UI.Page
    Protected WithEvents HyperLink3 As System.Web.UI.WebControls.HyperLink
    Protected WithEvents HyperLink2 As System.Web.UI.WebControls.HyperLink
    Protected WithEvents HyperLink4 As System.Web.UI.WebControls.HyperLink
    Protected WithEvents Label4 As System.Web.UI.WebControls.Label
    Protected WithEvents Label3 As System.Web.UI.WebControls.Label
    Protected WithEvents Label2 As System.Web.UI.WebControls.Label
    Protected WithEvents IMG1 As System.Web.UI.HtmlControls.HtmlImage
    Protected WithEvents DataGrid1 As System.Web.UI.WebControls.DataGrid
    Protected WithEvents HyperLink7 As System.Web.UI.WebControls.HyperLink
    Protected WithEvents upfile As System.Web.UI.HtmlControls.HtmlInputFile
    Protected WithEvents ImageButton7 As System.Web.UI.WebControls.ImageButton
    Protected WithEvents Panel1 As System.Web.UI.WebControls.Panel
    Protected WithEvents Label1 As System.Web.UI.WebControls.Label
    Protected WithEvents LBnowabout As System.Web.UI.WebControls.Label
    Protected WithEvents ImageButton2 As System.Web.UI.WebControls.ImageButton
    ''' <summary>
    ''' Pointed at the data set in session key "rennenia" whenever that key exists; the instance
    ''' built in InitializeComponent is used only while the cart is still empty.
    ''' </summary>
    Protected WithEvents DSfile1 As WebCDR.DSfile
    Protected WithEvents ImageButton1 As System.Web.UI.WebControls.ImageButton
    Protected WithEvents DropDownList1 As System.Web.UI.WebControls.DropDownList
    Protected WithEvents HyperLink1 As System.Web.UI.WebControls.HyperLink

    'NOTE: 以下代码是 Web 窗体设计器所必需的。
    '请勿使用代码编辑器修改它。
    Private 根目录 As String

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.DSfile1 = New WebCDR.DSfile()
        CType(Me.DSfile1, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'DSfile1
        '
        Me.DSfile1.DataSetName = "DSfile"
        Me.DSfile1.Locale = New System.Globalization.CultureInfo("zh-CN")
        Me.DSfile1.Namespace = "http://www.tempuri.org/DSfile.xsd"
        CType(Me.DSfile1, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Private Sub Page_Init(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Init
        '此调用是 Web 窗体设计器所必需的。
        InitializeComponent()

    End Sub
    ''' <summary>
    ''' True exactly when the session holds a "user" entry; the stored value itself is not checked.
    ''' </summary>
    Function 会员验证() As Boolean
        If Not Session("user") Is Nothing Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' With no "rennenia" entry only the empty-cart message is set; otherwise DSfile1 is pointed at
    ''' the session data set before the grid moves to 页码 and rebinds. The " K" suffix is appended to
    ''' whatever sizeCount returns, its messages included.
    ''' </summary>
    Function 显示购物车清单(ByVal 页码 As Int16)
        If Session("rennenia") Is Nothing Then
            LBnowabout.Text = "你的购物车是空的"
            Exit Function
        Else
            LBnowabout.Text = ""
            DSfile1 = Session("rennenia")
            DataGrid1.CurrentPageIndex = 页码
            DataGrid1.DataBind()
            LBnowabout.Text = sizeCount("rennenia", DropDownList1.SelectedItem.Text) + " K"
        End If
    End Function
    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The first script tag is written once per session, tracked by the "thefirstbuybus" flag;
        ' the second is written on every request.
        If Session("thefirstbuybus") Is Nothing Then
            Response.Write("<script language=""javascript1.2"" src=""http://www.cdburn.example/newwinbuybus.js"">  </script>")
            Session.Add("thefirstbuybus", 1)
        End If

        Response.Write("<script language=""javascript1.2"" src=""http://www.cdburn.example/newwin1.js"">  </script>")
        根目录 = Server.MapPath("")
        Dim 生成流水号 As New 生成流水号
        生成流水号.根目录 = 根目录
        ' Generating the data file and reading the number back share one lock, so another request
        ' cannot generate a new number between the two calls.
        If Session("fileID") Is Nothing Then
            ' 各会话同时取号时依次进行，每个购物车得到自己的流水号
            SyncLock GetType(生成流水号)
                生成流水号.生成新dsXML()
                Session.Add("fileID", 生成流水号.读取流水号())
            End SyncLock
        Else

            ' On later requests the stored serial is echoed into the response.
            Response.Write(Session("fileID"))

        End If
        显示购物车清单(0)

    End Sub
    '上传文件
    Sub upload(ByVal userID As String, ByVal 根目录 As String)
        If upfile.PostedFile.FileName.Length > 0 Then
            Dim filepath As String

            Dim filename As String = upfile.PostedFile.FileName
            Dim fileSize As Double = upfile.PostedFile.ContentLength
            ' The last separator (either slash) and the last dot split the client path. For
            ' "C:\music\song.mp3": separator 8, dot 13, length 17, giving type ".mp3" and name
            ' "song".
            Dim LastindexPie As Int16 = Math.Max(filename.LastIndexOf("\"), filename.LastIndexOf("/"))
            Dim LastindexDian As Int16 = filename.LastIndexOf(".")
            Dim LindexTiShi As Int16 = filename.Length
            ' A dot in a folder name, as in "C:\a.b\song" (dot 4, separator 6), moves the dot
            ' index to the length 11, so the type is empty.
            If LastindexDian <= LastindexPie Then LastindexDian = LindexTiShi ' 没有扩展名
            ' 扩展名带点，与数据库中的类型一致，如 ".mp3"
            Dim fileTypeName As String = filename.Substring(LastindexDian, LindexTiShi - LastindexDian)
            filename = filename.Substring(LastindexPie + 1, LastindexDian - LastindexPie - 1)
            filepath = 根目录 & System.IO.Path.DirectorySeparatorChar & userID & "-" & filename & fileTypeName
            ' Redirect with False does not end the request, so Exit Sub is what keeps the file
            ' from being saved outside the folder.
            If Not 位于目录内(filepath, 根目录) Then
                Response.Redirect("howtoupload.aspx", False)
                Exit Sub
            End If

            Response.Write(filepath)
            ' When the cart exists, DSfile1 is already the session data set, set by Page_Load
            ' before this click handler ran. The row id is userID-name without extension. An
            ' exception from AddfileRow is ignored, and the file is still saved.
            If Session("rennenia") Is Nothing Then
                Try
                    DSfile1.file.AddfileRow(userID & "-" & filename, filename, filepath, fileSize, "上传文件", fileTypeName, "upload")
                Catch
                End Try
                Session.Add("rennenia", DSfile1)
            Else

                Try
                    DSfile1.file.AddfileRow(userID & "-" & filename, filename, filepath, fileSize, "上传文件", fileTypeName, "upload")
                Catch
                End Try

            End If
            DSfile1 = Session("rennenia")
            upfile.PostedFile.SaveAs(filepath)
            DataGrid1.DataBind()


        Else
            Response.Redirect("howtoupload.aspx", False)

        End If

    End Sub

    ''' <summary>
    ''' GetFullPath resolves relative parts, then the file's parent folder is compared,
    ''' case-insensitively, with 目录 minus any trailing backslash. So only a file directly inside 目录
    ''' passes: 目录\sub\a.mp3 gives False, as does any path GetFullPath rejects.
    ''' </summary>
    Private Function 位于目录内(ByVal 文件路径 As String, ByVal 目录 As String) As Boolean
        Try
            Dim 完整路径 As String = System.IO.Path.GetFullPath(文件路径)
            Dim 完整目录 As String = System.IO.Path.GetFullPath(目录).TrimEnd("\"c)
            Return String.Compare(System.IO.Path.GetDirectoryName(完整路径), 完整目录, True) = 0
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Sub DataGrid1_DeleteCommand(ByVal source As Object, ByVal e As System.Web.UI.WebControls.DataGridCommandEventArgs) Handles DataGrid1.DeleteCommand
        DSfile1 = Session("rennenia")
        ' Doubling single quotes keeps the id from the first cell a single string literal in the
        ' DataTable filter.
        Dim Ms As String = "id = '" & e.Item.Cells(0).Text.Replace("'", "''") & "'" ' 条件
        DSfile1.file.Select(Ms)(0).Delete()
        DataGrid1.DataBind()
        LBnowabout.Text = sizeCount("rennenia", DropDownList1.SelectedItem.Text)
    End Sub

    ''' <summary>
    ''' In CD mode a row is rejected when its about text exceeds 14 characters and starts with the
    ''' 14-character unsupported marker, or when its about text is 14 characters or fewer and its
    ''' type is not ".mp3" in any case. The 16-song test sits inside the loop, so with more than 16
    ''' rows the first row decides the message. An empty table yields a count of 0.
    ''' </summary>
    Private Function sizeCount(ByVal DSname As String, ByVal CDornot As String) As String
        Dim sl As Double
        Dim j, j2 As Int16
        Dim dsc As DSfile
        If Session(DSname) Is Nothing Then
            Return "你的购物车是空的"
        End If
        If CDornot = "CD光盘" Then
            dsc = Session(DSname)
            For j = 0 To dsc.file.Count - 1
                If dsc.file.Item(j).about.Length > 14 Then
                    If dsc.file.Item(j).about.Substring(0, 14) = "此文件不支持CD音乐光盘刻录" Then
                        Return "其中有些文件不支持CD音乐光盘刻录！！"
                    ElseIf dsc.file.Count > 16 Then
                        Return "刻录音乐CD，只能刻16首歌"
                    End If
                Else
                    If dsc.file.Item(j).type.ToLower <> ".mp3" Then
                        Return "其中有些文件不支持CD音乐光盘刻录！！"
                    ElseIf dsc.file.Count > 16 Then
                        Return "刻录音乐CD，只能刻16首歌"
                    End If
                End If
            Next
            Return "歌曲数：" & dsc.file.Count
        Else
            dsc = Session(DSname)
            For j2 = 0 To dsc.file.Count - 1
                sl = sl + dsc.file.Item(j2).size1
            Next
            ' The limit is 650,000,000. The format's trailing comma divides by 1000, so a total of
            ' 1,234,567 shows as 1,235.
            If sl <= 650000000 Then
                Return "总容量：" & sl.ToString("#,##0,")
            Else
                Return "超过总容量650M，不能刻录"
            End If
        End If
    End Function
    Private Sub ImageButton1_Click(ByVal sender As System.Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles ImageButton1.Click
        ' The drop-down choice reaches ibuy.aspx through session key "CDorData".
        Session.Add("CDorData", DropDownList1.SelectedItem.Text)
        Response.Redirect("ibuy.aspx", False)

    End Sub

    Private Sub ImageButton2_Click(ByVal sender As System.Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles ImageButton2.Click
        Session.Add("aboutnow", "return")
        Response.Redirect("mainform.aspx", False)
    End Sub

    Private Sub DropDownList1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DropDownList1.SelectedIndexChanged
        ' Only the summary is recomputed; the grid is not rebound.
        LBnowabout.Text = sizeCount("rennenia", DropDownList1.SelectedItem.Text)
    End Sub


    Private Sub ImageButton7_Click(ByVal sender As System.Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles ImageButton7.Click
        ' 根目录 was set by Page_Load earlier in this request. The user id is "fileID" plus the
        ' session serial.
        upload("fileID" & Session("fileID"), 根目录 & System.IO.Path.DirectorySeparatorChar & "upload")
    End Sub

    ''' <summary>
    ''' Going through 显示购物车清单 refreshes the summary label along with the page.
    ''' </summary>
    Private Sub DataGrid1_PageIndexChanged(ByVal source As Object, ByVal e As System.Web.UI.WebControls.DataGridPageChangedEventArgs) Handles DataGrid1.PageIndexChanged
        显示购物车清单(e.NewPageIndex)
    End Sub
End Class

''' <summary>
''' Drives the main form through its buttons, each test in a fresh working folder. It checks the
''' form's text boxes, the in-memory table DSfile1.file, the SQLite rows and the XML files that the
''' category buttons write. Clicks that may show a message box or the open-file dialog run inside
''' 消息框文字 or 选择文件, which answer that window while the click is still running.
''' </summary>
Public Class Form1Tests
    Private ReadOnly MP3 As Byte() = {73, 68, 51, 3, 0}

    <Fact>
    Public Sub 未选分类时提示选择分类()
        新工作目录()
        Dim f As Form1 = 显示(New Form1)
        Assert.Equal("请选择分类", 消息框文字(Sub() f.btfiledir.PerformClick()))
        Assert.Equal(0, f.DSfile1.file.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub 输入多个文件后保存到数据库()
        新工作目录()
        Dim 好 As String = 写文件("歌/song.mp3", MP3)
        Dim 坏 As String = 写文件("歌/bad.mp3", 1, 2, 3)
        Dim f As Form1 = 显示(New Form1)
        f.CBfun.Text = ">theroot>音乐"
        选择文件(Sub() f.btfiledir.PerformClick(), 好, 坏)
        ' With several files picked, each box holds one value per file, each preceded by "|", and
        ' the sizes are byte counts.
        Assert.Equal("|song|bad", f.txtfilename.Text)
        Assert.Equal("|mp3|mp3", f.TxtType.Text)
        Assert.Equal("|5|3", f.txtsize.Text)
        ' Both files end in .mp3, so only their content decides which one gets the refusal note.
        Assert.Equal("|null|此文件不支持CD音乐光盘刻录！！", f.txtabout.Text)
        Assert.Equal(2, f.DSfile1.file.Count)
        Dim 第一号 As String = f.DSfile1.file(0).id
        Assert.Matches("^\d{7}$", 第一号)
        Assert.Equal(CLng(第一号) + 1, CLng(f.DSfile1.file(1).id))

        Assert.Equal("已保存到数据库", 消息框文字(Sub() f.Btok.PerformClick()))
        Assert.Equal(0, f.DSfile1.file.Count)
        Assert.Equal("", f.txtfilename.Text)
        ' Ids are seven digits and keep their zero padding when incremented: 0000041 plus one
        ' gives 0000042.
        Dim 第二号 As String = (CLng(第一号) + 1).ToString("0000000")
        Assert.Equal(第一号 & "|song|" & 好 & "|5.0|null|mp3|>theroot>音乐" & vbLf & 第二号 & "|bad|" & 坏 & "|3.0|此文件不支持CD音乐光盘刻录！！|mp3|>theroot>音乐",
                     查询("SELECT * FROM [file] ORDER BY id"))
        f.Close()
    End Sub

    <Fact>
    Public Sub 输入一个文件后可清空()
        新工作目录()
        Dim 文本 As String = 写文件("说明.txt", 65, 66)
        Dim f As Form1 = 显示(New Form1)
        f.CBfun.Text = ">theroot>软件"
        选择文件(Sub() f.btfiledir.PerformClick(), 文本)
        ' A single file fills each box with its value alone, with no "|" prefix.
        Assert.Equal("说明", f.txtfilename.Text)
        Assert.Equal(文本, f.txtfiledir.Text)
        Assert.Equal("txt", f.TxtType.Text)
        Assert.Equal("null", f.txtabout.Text)
        Assert.Equal(">theroot>软件", f.DSfile1.file(0).fun)
        选择文件(Sub() f.btfiledir.PerformClick(), 写文件("版本1.0/说明书", 67))
        ' The dot in the folder name 版本1.0 is not taken as an extension, and a file without an
        ' extension gets the type "null".
        Assert.Equal("说明书|null", f.txtfilename.Text & "|" & f.TxtType.Text)
        f.Bt清空.PerformClick()
        Assert.Equal(0, f.DSfile1.file.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub 添加分类并读出下一级分类()
        新工作目录()
        Dim f As Form1 = 显示(New Form1)
        ' The last path repeats the second, and the count of three below shows that the repeat is
        ' not stored again.
        For Each 分类 As String In New String() {">theroot>音乐", ">theroot>音乐>流行", ">theroot>音乐>古典", ">theroot>音乐>流行"}
            f.CBfun.Text = 分类
            f.Button1.PerformClick()
        Next
        Dim 分类表 As New DataSet
        分类表.ReadXml("c:\aa.xml")
        Assert.Equal(3, 分类表.Tables(0).Rows.Count)
        f.CBfun.Text = "音乐"
        ' The bare name 音乐 is refused, and reloading the file through 分类XML表 shows it unchanged.
        Assert.Equal("请选择分类", 消息框文字(Sub() f.Button1.PerformClick()))
        Assert.Equal(3, New 分类XML表("c:\aa.xml").ds分类.Tables(0).Rows.Count)

        f.CBfun.Text = ">theroot>音乐"
        f.Button2.PerformClick()
        Dim 输出表 As New DataSet
        输出表.ReadXml("c:\输出表.xml")
        ' Button2 writes the direct children of the chosen category, in the order they were added,
        ' to the table 下级分类表.
        Assert.Equal(New String() {"流行", "古典"}, 输出表.Tables("下级分类表").Rows.Cast(Of DataRow).Select(Function(r) CStr(r("下一级分类"))).ToArray())
        f.CBfun.Text = ">theroot>音乐>流行"
        f.Button2.PerformClick()
        输出表 = New DataSet
        输出表.ReadXml("c:\输出表.xml")
        Assert.Equal(0, 输出表.Tables.Cast(Of DataTable).Sum(Function(t) t.Rows.Count))
        f.Close()
    End Sub

    <Fact>
    Public Sub 帮助标签打开帮助窗口()
        新工作目录()
        Dim f As Form1 = 显示(New Form1)
        ' OnLinkClicked is not public, so it is invoked by reflection to raise the event that a
        ' click on the first link would raise.
        GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.帮助标签, New Object() {New LinkLabelLinkClickedEventArgs(f.帮助标签.Links(0))})
        Dim 帮助 As 帮助窗口 = Application.OpenForms.OfType(Of 帮助窗口)().Single()
        Assert.StartsWith("单击左边的文件夹图标：单个文件输入。", 帮助.显示内容框.Text)
        帮助.Close()
        f.Close()
    End Sub
End Class

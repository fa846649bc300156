''' <summary>
''' Tests the windows opened from the main form's menu items: data folder setup, web address
''' settings, file search and order burning. Each test seeds a fresh database with sqlite3 INSERTs
''' and writes files under the working folder. It then checks the SQL rows, the category XML file
''' and the disc folder that a burn writes.
''' </summary>
Public Class 窗口Tests
    Private ReadOnly MP3 As Byte() = {73, 68, 51, 3, 0}

    <Fact>
    Public Sub 设置数据目录更新分类表和数据库并记住目录()
        Dim 目录 As String = 新工作目录()
        ' The tree holds a nested file whose name contains a space, an MP3 in a subfolder and a
        ' file at the root, and the rows A99 and B1 already exist.
        Dim 资源 As String = Path.Combine(目录, "资源")
        写文件("资源/电影/动作/a b.avi", 1)
        写文件("资源/音乐/song.mp3", MP3)
        写文件("资源/bad.mp3", 1)
        查询("INSERT INTO [file] VALUES ('A99', 'old', 'x', 1, 'null', 'x', ''), ('B1', 'other', 'y', 1, 'null', 'y', '')")
        Dim 主窗口 As Form1 = 显示(New Form1)
        Dim 设置 As 设置数据目录 = 打开(Of 设置数据目录)(主窗口.MenuItem1)
        设置.Button1.PerformClick()
        ' Button1 opens a folder picker, and pressing its OK hides the picker and copies its path
        ' into TextBoxA.
        Dim 选择 As 另存文件夹 = Application.OpenForms.OfType(Of 另存文件夹)().Single()
        选择.路径框.Text = 资源
        选择.确定按钮.PerformClick()
        Assert.False(选择.Visible)
        Assert.Equal(资源, 设置.TextBoxA.Text)

        设置.BT保存.PerformClick()
        ' Saving folder A drops the old A99 row but keeps B1. It turns the space into an
        ' underscore and stores the type with its dot. The category is stored as the subfolder
        ' path joined by ">", and it is empty for files at the root.
        Assert.Equal("a_b|.avi|>电影>动作" & vbLf & "bad|.mp3|" & vbLf & "other|y|" & vbLf & "song|.mp3|>音乐",
                     查询("SELECT filename, type, fun FROM [file] ORDER BY filename"))
        Assert.Equal("此文件不支持CD音乐光盘刻录！！|null", 查询("SELECT about FROM [file] WHERE filename = 'bad'") & "|" & 查询("SELECT about FROM [file] WHERE filename = 'song'"))
        Assert.True(File.Exists(Path.Combine(资源, "电影/动作/a_b.avi")))
        Dim 分类表 As New DataSet
        分类表.ReadXml("c:\分类表.xml")
        ' There is one row per folder, each under a parent path rooted at >theroot, and ordinal
        ' sorting keeps the expected order fixed.
        Assert.Equal(New String() {">theroot>电影|动作", ">theroot|电影", ">theroot|音乐"},
                     分类表.Tables(0).Rows.Cast(Of DataRow).Select(Function(r) r("父目录") & "|" & r("当前目录")).OrderBy(Function(s) s, StringComparer.Ordinal).ToArray())

        ' A folder given with its trailing separator, holding a file directly; then one with no file at all.
        写文件("资源2/c.mp3", MP3)
        写文件("资源2/戏曲/京剧/d.avi", 1)
        Directory.CreateDirectory("资源3/空")
        设置.TextBoxB.Text = Path.Combine(目录, "资源2") & Path.DirectorySeparatorChar
        设置.BT保存B.PerformClick()
        ' A trailing separator on the root still gives an empty category to a file lying directly
        ' inside it.
        Assert.Equal("c||完成", 查询("SELECT filename, fun FROM [file] WHERE id LIKE 'B%' AND filename = 'c'") & "|" & 设置.Label1.Text)
        分类表 = New DataSet
        分类表.ReadXml("c:\分类表.xml")
        Assert.Equal(1, 分类表.Tables(0).Select("父目录 = '>theroot>戏曲' AND 当前目录 = '京剧'").Length)
        设置.TextBoxB.Text = Path.Combine(目录, "资源3")
        设置.BT保存B.PerformClick()
        ' 资源3 has only an empty subfolder, so the earlier B rows are removed and none are added,
        ' yet Label1 still reads 完成.
        Assert.Equal("|完成", 查询("SELECT filename FROM [file] WHERE id LIKE 'B%'") & "|" & 设置.Label1.Text)

        设置.TextBoxB.Text = "/b"
        设置.TextBoxCC.Text = "http://127.0.0.1/c"
        设置.Close()
        ' TextBoxB and TextBoxCC were edited but never saved with a button, and closing the window
        ' is enough for the reopened one to show them.
        Dim 再开 As 设置数据目录 = 打开(Of 设置数据目录)(主窗口.MenuItem1)
        Assert.Equal(资源, 再开.TextBoxA.Text)
        Assert.Equal("/b", 再开.TextBoxB.Text)
        Assert.Equal("http://127.0.0.1/c", 再开.TextBoxCC.Text)
        再开.Close()
        主窗口.Close()
    End Sub

    <Fact>
    Public Sub 网页地址设置显示并更改地址()
        新工作目录()
        Dim 主窗口 As Form1 = 显示(New Form1)
        Dim 网址 As webURLset = 打开(Of webURLset)(主窗口.MenuItem2)
        Assert.Equal("127.0.0.1:8080", 网址.TextYourIP.Text)
        Assert.Equal("WebCDR", 网址.Textwebfile.Text)
        Assert.Equal("http://127.0.0.1:8080/WebCDR/mainform.aspx", 网址.Lbweblink.Text)
        网址.TextYourIP.Text = "127.0.0.1:9090"
        网址.Textwebfile.Text = "shop"
        网址.BTOK.PerformClick()
        Assert.Equal("127.0.0.1:9090|shop|http://127.0.0.1:9090/shop/mainform.aspx", 查询("SELECT IP, webfile, URL FROM b"))
        网址.Close()
        主窗口.Close()
    End Sub

    <Fact>
    Public Sub 查找文件按名称找出文件()
        新工作目录()
        查询("INSERT INTO [file] VALUES ('1', '流行歌', 'a', 5, 'null', 'mp3', '>音乐'), ('2', '老歌', 'b', 5, 'null', 'mp3', '>音乐'), ('3', '空歌', 'c', 0, 'null', 'mp3', '>音乐')")
        Dim 主窗口 As Form1 = 显示(New Form1)
        Dim 查找 As findfile = 打开(Of findfile)(主窗口.MenuItem3)
        查找.TXTfindtext.Text = "歌"
        查找.BTfindok.PerformClick()
        ' Names containing 歌 match, but 空歌, whose size is 0, is not listed.
        Assert.Equal(New String() {"流行歌", "老歌"}, 查找.DSfile1.file.Rows.Cast(Of DSfile.fileRow).Select(Function(r) r.filename).ToArray())
        查找.TXTfindtext.Text = "电影"
        查找.BTfindok.PerformClick()
        Assert.Equal(0, 查找.DSfile1.file.Count)
        查找.Close()
        主窗口.Close()
    End Sub

    <Fact>
    Public Sub 刻录订单写入光盘()
        Dim 目录 As String = 新工作目录()
        Dim 歌1 As String = 写文件("歌/一.mp3", MP3)
        Dim 歌2 As String = 写文件("歌/二.wav", 82, 73, 70, 70, 0, 0, 0, 0, 87, 65, 86, 69)
        查询("INSERT INTO buybus (orderID, userID, CDorData, id, filename, filedir, size1) VALUES ('7', 'u', 'CD光盘', '1', '一', '" & 歌1 & "', 5), ('7', 'u', 'CD光盘', '2', '二', '" & 歌2 & "', 12), ('8', 'u', '数据光盘', '2', '二', '" & 歌2 & "', 12)")
        Dim 主窗口 As Form1 = 显示(New Form1)
        Dim 刻录 As DoCDR = 打开(Of DoCDR)(主窗口.MenuItem4)
        刻录.TXTorderID.Text = "7"
        刻录.BTload.PerformClick()
        Assert.Equal(2, 刻录.DBbuybus1.buybus.Rows.Count)
        刻录.BTburn.PerformClick()
        Assert.Equal("刻录成功", 刻录.LBstate.Text)
        ' A CD光盘 order copies its files into the disc folder as Track01, Track02 and so on, each
        ' keeping its extension.
        Assert.Equal(New String() {"Track01.mp3", "Track02.wav"}, Directory.GetFiles("disc").Select(Function(f) Path.GetFileName(f)).OrderBy(Function(s) s).ToArray())

        刻录.TXTorderID.Text = "8"
        刻录.BTload.PerformClick()
        刻录.BTburn.PerformClick()
        Assert.Equal("刻录成功", 刻录.LBstate.Text)
        ' A 数据光盘 order keeps the original file name, and the earlier Track files are gone, so each
        ' burn starts from an emptied disc folder.
        Assert.Equal(New String() {"二.wav"}, Directory.GetFiles("disc").Select(Function(f) Path.GetFileName(f)).ToArray())
        刻录.Close()
        主窗口.Close()
    End Sub

    <Fact>
    Public Sub 音乐光盘拒绝非音乐文件()
        新工作目录()
        Dim 文本 As String = 写文件("说明.txt", 65)
        查询("INSERT INTO buybus (orderID, userID, CDorData, id, filename, filedir, size1) VALUES ('9', 'u', 'CD光盘', '1', '说明', '" & 文本 & "', 1)")
        Dim 主窗口 As Form1 = 显示(New Form1)
        Dim 刻录 As DoCDR = 打开(Of DoCDR)(主窗口.MenuItem4)
        刻录.TXTorderID.Text = "9"
        刻录.BTload.PerformClick()
        刻录.BTburn.PerformClick()
        Assert.Equal("刻录失败", 刻录.LBstate.Text)
        ' A text file in a CD光盘 order makes the burn fail, and no disc folder is created.
        Assert.False(Directory.Exists("disc"))
        刻录.Close()
        主窗口.Close()
    End Sub
End Class

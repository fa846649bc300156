''' <summary>
''' Drives the WebCDR site end to end with 浏览器 visitors, all sharing the one 网站 that xUnit builds
''' for this class and disposes after its tests. Each test seeds rows with 站.查询, opens pages and
''' posts back to controls found in the HTML. It then checks grid ids, label texts, redirect
''' targets, uploaded files or database rows. Because the database and upload folder are shared,
''' each test uses its own ids and search words and deletes what it uploaded. The helpers read the
''' rendered HTML with regular expressions, so they depend on its exact markup.
''' </summary>
Public Class 网页Tests
    Implements IClassFixture(Of 网站)

    Private ReadOnly 站 As 网站

    Public Sub New(ByVal 站 As 网站)
        Me.站 = 站
    End Sub

    ' The first cell of each data row of DataGrid1.
    Private Shared Function 编号(ByVal 页面 As String) As String()
        ' Keeps rows whose first cell is plain text and drops the header row, whose first cell is
        ' 编号.
        Return Regex.Matches(页面, "<tr>\s*<td>([^<]*)</td>").Cast(Of Match).Select(Function(m) m.Groups(1).Value).Where(Function(s) s <> "编号").ToArray()
    End Function

    ' The postback target of the button in the grid row whose first cell is the given id.
    Private Shared Function 按钮(ByVal 页面 As String, ByVal 行编号 As String) As String
        ' Takes the first __doPostBack after that cell, across lines, with quotes rendered as
        ' &#39;; gives an empty string when none follows.
        Return Regex.Match(页面, "<td>" & 行编号 & "</td>.*?__doPostBack\(&#39;([^&]+)&#39;", RegexOptions.Singleline).Groups(1).Value
    End Function

    Private Shared Function 标签(ByVal 页面 As String, ByVal id As String) As String
        Return WebUtility.HtmlDecode(Regex.Match(页面, "<span id=""" & id & """>([^<]*)</span>").Groups(1).Value)
    End Function

    ' The cart's number, which buybus.aspx writes before the page from the second visit on.
    Private Shared Function 购物车号(ByVal 访客 As 浏览器) As String
        ' Opening the page also replaces 访客.页面 with the cart page.
        Return Regex.Match(访客.打开("buybus.aspx"), "</script>(\d+)<").Groups(1).Value
    End Function

    <Fact>
    Public Sub 主页列出查找分类分页并选入购物车()
        For i As Integer = 1 To 12
            站.查询("INSERT INTO [file] VALUES ('P" & i.ToString("00") & "', '翻页歌" & i & "', '/a', 100, 'null', '.mp3', '>翻页')")
        Next
        站.查询("INSERT INTO [file] VALUES ('P00', '翻页空', '/b', 0, 'null', '.mp3', '>翻页'), ('M01', '翻页片', '/c', 1234567, 'null', '.avi', '>电影')")
        Dim 访客 As New 浏览器
        Assert.Equal(10, 编号(访客.打开("mainform.aspx?where=翻页&tepy=翻页")).Length)
        Assert.Equal({"P11", "P12"}, 编号(访客.打开("mainform.aspx?where=翻页&tepy=翻页&pageindex=1")))
        Assert.Equal({"M01"}, 编号(访客.打开("mainform.aspx?where=翻页&tepy=" & Uri.EscapeDataString(">电影"))))
        Assert.Equal("0K", 标签(访客.页面, "LBTsizecount"))
        Assert.Contains("fun.aspx?nextstr=>theroot>音乐", 访客.页面)
        Assert.Contains(">更多..</a>", 访客.页面)

        访客.回发(按钮(访客.页面, "M01"))
        ' The 1234567 bytes are shown as 1,235K: divided by 1000, rounded and grouped.
        Assert.Equal("1,235K", 标签(访客.页面, "LBTsizecount"))
        Assert.Equal({"M01"}, 编号(访客.打开("buybus.aspx")))
    End Sub

    <Fact>
    Public Sub 分类页列出下一级和本分类的文件()
        站.查询("INSERT INTO [file] VALUES ('F01', '分类歌', '/a', 100, 'null', '.mp3', '>音乐>流行')")
        Dim 访客 As New 浏览器
        Dim 页面 As String = 访客.打开("fun.aspx?nextstr=" & Uri.EscapeDataString(">theroot>音乐"))
        ' Pairs each category link's decoded path with its text; only the two child categories of
        ' 音乐 should appear.
        Dim 链接 As String() = Regex.Matches(页面, "<a[^>]*href=""fun\.aspx\?nextstr=([^""]*)""[^>]*>([^<]*)</a>").Cast(Of Match).Select(Function(m) Uri.UnescapeDataString(m.Groups(1).Value) & "|" & m.Groups(2).Value).ToArray()
        Assert.Equal({">theroot>音乐>流行|流行", ">theroot>音乐>古典|古典"}, 链接)
        Dim 文件链接 As String = WebUtility.HtmlDecode(Regex.Match(页面, "id=""HyperLink1"" href=""([^""]*)""").Groups(1).Value)
        ' The file list reached from this category includes F01, whose path is under 音乐>流行.
        Assert.Contains("F01", 编号(访客.打开(文件链接)))
    End Sub

    <Fact>
    Public Sub 购物车显示删除检查光盘并上传()
        ' Rowids below the other tests' rows put these two first in the unsorted list that 返回 shows.
        站.查询("INSERT INTO [file] (rowid, id, filename, filedir, size1, about, type, fun) VALUES (-2, 'B01', '车歌', '/a', 1000, 'null', '.mp3', '>车'), (-1, 'B02', '车片', '/b', 2000, 'null', '.avi', '>车')")
        Dim 访客 As New 浏览器
        访客.打开("mainform.aspx?where=车")
        访客.回发(按钮(访客.页面, "B01"))
        访客.回发(按钮(访客.页面, "B02"))
        Assert.Equal({"B01", "B02"}, 编号(访客.打开("buybus.aspx")))
        ' The .avi in a music-CD cart brings this warning.
        Assert.Equal("其中有些文件不支持CD音乐光盘刻录！！ K", 标签(访客.页面, "LBnowabout"))

        访客.回发(按钮(访客.页面, "B02"))
        Assert.Equal({"B01"}, 编号(访客.页面))
        Assert.Equal("歌曲数：1", 标签(访客.页面, "LBnowabout"))
        访客.回发("DropDownList1", "DropDownList1", "数据光盘")
        ' In data-disc mode the label shows the total size: 1000 bytes give 1.
        Assert.Equal("总容量：1", 标签(访客.页面, "LBnowabout"))

        访客.上传("ImageButton7", "我的 歌.mp3", {73, 68, 51})
        Dim 上传编号 As String = 编号(访客.页面).Last()
        ' The id is fileID, then the cart number, a hyphen and the name without its extension,
        ' with the space kept.
        Assert.Matches("^fileID\d+-我的 歌$", 上传编号)
        Dim 上传文件 As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../002_WebCDR/src/upload", 上传编号 & ".mp3")
        Assert.Equal({73, 68, 51}, File.ReadAllBytes(上传文件))
        访客.上传("ImageButton7", "我的 歌.mp3", {73, 68, 52})
        ' Uploading the same name again replaces the file's bytes and adds no second row.
        Assert.Equal(1, 编号(访客.页面).Count(Function(s) s = 上传编号))
        Assert.Equal({73, 68, 52}, File.ReadAllBytes(上传文件))
        File.Delete(上传文件)

        访客.回发("ImageButton2")
        Dim 返回编号 As String() = 编号(访客.页面)
        Assert.Equal({"B01", "B02"}, 返回编号.Take(2))
        Assert.Equal(返回编号.Distinct(), 返回编号)
        访客.打开("buybus.aspx")

        访客.上传("ImageButton7", "", {})
        ' An upload with no file name and no content ends on howtoupload.aspx.
        Assert.EndsWith("/howtoupload.aspx", 访客.地址.AbsolutePath)
    End Sub

    <Fact>
    Public Sub 上传的文件名类型和光盘检查()
        Dim 访客 As New 浏览器
        访客.打开("buybus.aspx")
        访客.回发("DropDownList1", "DropDownList1", "数据光盘")
        Assert.Equal("你的购物车是空的", 标签(访客.页面, "LBnowabout"))

        Dim 上传目录 As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../002_WebCDR/src/upload")
        ' Read before uploading, because this visitor's files are named fileID, then this number
        ' and a hyphen.
        Dim 用户 As String = 购物车号(访客)
        Try
            访客.上传("ImageButton7", "歌1.mp3", {73, 68, 51})
            Assert.Equal("歌曲数：1 K", 标签(访客.打开("buybus.aspx"), "LBnowabout"))
            ' Sixteen more uploads make 17 songs, one over the music-CD limit.
            For i As Integer = 2 To 17
                访客.上传("ImageButton7", "歌" & i & ".mp3", {73, 68, 51})
            Next
            Assert.Equal("刻录音乐CD，只能刻16首歌 K", 标签(访客.打开("buybus.aspx"), "LBnowabout"))

            访客.上传("ImageButton7", "说明", {65})
            Assert.Equal({65}, File.ReadAllBytes(Path.Combine(上传目录, "fileID" & 用户 & "-说明")))
            访客.上传("ImageButton7", "页.aspx", Text.Encoding.UTF8.GetBytes("<%@ Page Language=""C#"" %><%= 6 * 7 %>"))
            Assert.True(File.Exists(Path.Combine(上传目录, "fileID" & 用户 & "-页.aspx")))
            ' The .aspx upload is stored but answered with 403; the WebException carries that
            ' response.
            Dim 拒绝 As WebException = Assert.Throws(Of WebException)(Function() 访客.打开("upload/" & Uri.EscapeDataString("fileID" & 用户 & "-页.aspx")))
            Assert.Equal(HttpStatusCode.Forbidden, DirectCast(拒绝.Response, HttpWebResponse).StatusCode)
        Finally
            ' Deletes this cart's uploads even when an assertion has failed.
            For Each 文件 As String In Directory.GetFiles(上传目录, "fileID" & 用户 & "-*")
                File.Delete(文件)
            Next
        End Try
    End Sub

    <Fact>
    Public Sub 登录验证密码()
        Dim 访客 As New 浏览器
        访客.打开("login.aspx")
        访客.回发("imgOK", "txtuser", "u1", "txtPWS", "错")
        Assert.Equal("用户名不存在或密码错", 标签(访客.页面, "状态标签"))
        访客.回发("imgOK", "txtuser", "u1", "txtPWS", "pw")
        Assert.EndsWith("/buybus.aspx", 访客.地址.AbsolutePath)
    End Sub

    <Fact>
    Public Sub 下订单先登录再存入订单()
        站.查询("INSERT INTO [file] VALUES ('O01', '订单歌', '/music/订单歌.mp3', 1000, 'null', '.mp3', '>订单')")
        Dim 访客 As New 浏览器
        访客.打开("mainform.aspx?where=订单歌")
        访客.回发(按钮(访客.页面, "O01"))
        访客.回发("ImageButton6")
        ' Ordering while logged out sends the visitor to login.aspx.
        Assert.EndsWith("/login.aspx", 访客.地址.AbsolutePath)
        访客.回发("imgOK", "txtuser", "u1", "txtPWS", "pw")
        访客.回发("ImageButton1")
        Assert.EndsWith("/ibuy.aspx", 访客.地址.AbsolutePath)
        Dim 订单号 As String = Regex.Match(访客.页面, "你的订单号：(\d+)").Groups(1).Value
        Assert.Equal("u1|CD光盘|O01|/music/订单歌.mp3", 站.查询("SELECT userID, CDorData, id, filedir FROM buybus WHERE orderID = '" & 订单号 & "'"))
    End Sub

    <Fact>
    Public Sub 流水号页递增()
        ' Carts opened at once each get their own number.
        ServicePointManager.DefaultConnectionLimit = 16
        Dim 访客们 As 浏览器() = Enumerable.Range(0, 16).Select(Function(i) New 浏览器).ToArray()
        Threading.Tasks.Parallel.ForEach(访客们, New Threading.Tasks.ParallelOptions With {.MaxDegreeOfParallelism = 16}, Sub(v) v.打开("buybus.aspx"))
        ' 购物车号 opens buybus.aspx again; that second visit is the one that writes the number.
        Dim 号 As String() = 访客们.Select(AddressOf 购物车号).ToArray()
        Assert.Equal(号.Distinct(), 号)
        Dim 访客 As New 浏览器
        ' test.aspx returns only a number, one higher on each visit.
        Dim 第一 As Integer = CInt(访客.打开("test.aspx").Trim())
        Assert.Equal(第一 + 1, CInt(访客.打开("test.aspx").Trim()))
        Assert.Contains("<title>tem</title>", 访客.打开("tem.aspx"))
    End Sub
End Class

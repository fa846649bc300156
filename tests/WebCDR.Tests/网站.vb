''' <summary>
''' The site as the README serves it: start.sh web in a new working folder, whose database gets a
''' member (u1, password pw) and whose category table some categories; stopped when the tests end.
''' </summary>
Public Class 网站
    Implements IDisposable

    ''' <summary>
    ''' Every page address is this plus a relative name, both in 浏览器 and in the startup poll.
    ''' </summary>
    Public Const 首页 As String = "http://127.0.0.1:8080/WebCDR/"
    Public ReadOnly 工作目录 As String = Path.Combine(Path.GetTempPath(), "webcdr-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly 进程 As Process

    Public Sub New()
        Directory.CreateDirectory(工作目录)
        ' exec makes the started process start.sh itself rather than a shell, so Dispose can
        ' signal its children; all output goes to site.log in the working folder.
        Dim 启动 As New ProcessStartInfo("/bin/sh", "-c ""exec '" & Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../start.sh")) & "' web > site.log 2>&1""")
        启动.WorkingDirectory = 工作目录
        启动.UseShellExecute = False
        进程 = Process.Start(启动)
        ' Polls tem.aspx up to 120 times, 500 ms apart, about a minute; if the site never answers,
        ' the loop just ends and setup goes on.
        For 次 As Integer = 1 To 120
            Try
                Using 客户 As New WebClient
                    客户.DownloadString(首页 & "tem.aspx")
                End Using
                Exit For
            Catch ex As WebException
                Threading.Thread.Sleep(500)
            End Try
        Next
        查询("INSERT INTO [user] (name, psw, sex, userID) VALUES ('会员', 'pw', 1, 'u1')")
        ' This change is process-wide: outside Windows the c:\ file name is relative, so it
        ' resolves inside the working folder.
        Environment.CurrentDirectory = 工作目录
        Dim 分类表 As New WebCDR.分类XML表("c:\分类表.xml")
        For Each 分类 As String In New String() {">theroot>音乐", ">theroot>音乐>流行", ">theroot>音乐>古典", ">theroot>电影"}
            分类表.写入一条分类(分类)
        Next
    End Sub

    Public Function 查询(ByVal sql As String) As String
        ' The database is the working folder's file literally named c:\dbCDR1.04.mdb; sqlite3
        ' prints each row's columns joined by |, and callers compare that text.
        Dim 启动 As New ProcessStartInfo("sqlite3", "'c:\dbCDR1.04.mdb' """ & sql & """")
        启动.WorkingDirectory = 工作目录
        启动.UseShellExecute = False
        启动.RedirectStandardOutput = True
        Using 命令 As Process = Process.Start(启动)
            Dim 输出 As String = 命令.StandardOutput.ReadToEnd()
            命令.WaitForExit()
            Return 输出.Trim()
        End Using
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Sends TERM to the processes start.sh started, then waits up to 10 seconds for start.sh
        ' to end; the working folder is kept.
        Process.Start("pkill", "-TERM -P " & 进程.Id).WaitForExit()
        进程.WaitForExit(10000)
    End Sub
End Class

''' <summary>
''' One visitor: a session cookie, the page last shown, and its postbacks with the page's hidden
''' fields, as a browser sends them.
''' </summary>
Public Class 浏览器
    ''' <summary>
    ''' Each 浏览器 keeps its own session cookie, so each one is a separate visitor with its own cart.
    ''' </summary>
    Private ReadOnly 会话 As New CookieContainer
    Public 页面 As String
    ''' <summary>
    ''' Set by every request to the final address after redirects; 回发 and 上传 post back to it, using
    ''' the hidden fields of 页面.
    ''' </summary>
    Public 地址 As Uri

    Public Function 打开(ByVal 相对地址 As String) As String
        Return 请求(DirectCast(WebRequest.Create(网站.首页 & 相对地址), HttpWebRequest), Nothing, Nothing)
    End Function

    ' Posts the current page back: the event target (a control's UniqueID) or the name of an image
    ' button (clicked), with the given field values.
    Public Function 回发(ByVal 目标 As String, ByVal ParamArray 字段 As String()) As String
        Dim 值 As New List(Of String)
        ' Expects the attribute order name, id, value; __EVENTTARGET is skipped because it is set
        ' below.
        For Each m As Match In Regex.Matches(页面, "<input type=""hidden"" name=""([^""]+)"" id=""[^""]*"" value=""([^""]*)""")
            If m.Groups(1).Value <> "__EVENTTARGET" Then 值.Add(m.Groups(1).Value & "=" & Uri.EscapeDataString(WebUtility.HtmlDecode(m.Groups(2).Value)))
        Next
        ' Image buttons, recognised by name prefix, are sent as click coordinates; any other
        ' target goes in __EVENTTARGET.
        If 目标.StartsWith("ImageButton") OrElse 目标.StartsWith("img") Then
            值.Add(目标 & ".x=1") : 值.Add(目标 & ".y=1")
        Else
            值.Add("__EVENTTARGET=" & Uri.EscapeDataString(目标))
        End If
        ' 字段 holds name, value pairs: txtuser, u1 adds txtuser=u1; an odd count throws on the
        ' missing value.
        For i As Integer = 0 To 字段.Length - 1 Step 2
            值.Add(字段(i) & "=" & Uri.EscapeDataString(字段(i + 1)))
        Next
        Return 请求(DirectCast(WebRequest.Create(地址), HttpWebRequest), "application/x-www-form-urlencoded", Text.Encoding.UTF8.GetBytes(String.Join("&", 值)))
    End Function

    ' Posts the current page's form as multipart/form-data with a file in upfile and the button.
    Public Function 上传(ByVal 按钮 As String, ByVal 文件名 As String, ByVal 内容 As Byte()) As String
        Dim 分隔 As String = "----" & Guid.NewGuid().ToString("N")
        Dim 正文 As New MemoryStream
        Dim 写 = Sub(s As String) 正文.Write(Text.Encoding.UTF8.GetBytes(s), 0, Text.Encoding.UTF8.GetByteCount(s))
        ' Unlike 回发, every hidden field is copied here, __EVENTTARGET included.
        For Each m As Match In Regex.Matches(页面, "<input type=""hidden"" name=""([^""]+)"" id=""[^""]*"" value=""([^""]*)""")
            写("--" & 分隔 & vbCrLf & "Content-Disposition: form-data; name=""" & m.Groups(1).Value & """" & vbCrLf & vbCrLf & WebUtility.HtmlDecode(m.Groups(2).Value) & vbCrLf)
        Next
        For Each 名 As String In New String() {按钮 & ".x", 按钮 & ".y"}
            写("--" & 分隔 & vbCrLf & "Content-Disposition: form-data; name=""" & 名 & """" & vbCrLf & vbCrLf & "1" & vbCrLf)
        Next
        写("--" & 分隔 & vbCrLf & "Content-Disposition: form-data; name=""upfile""; filename=""" & 文件名 & """" & vbCrLf & "Content-Type: application/octet-stream" & vbCrLf & vbCrLf)
        正文.Write(内容, 0, 内容.Length)
        写(vbCrLf & "--" & 分隔 & "--" & vbCrLf)
        Return 请求(DirectCast(WebRequest.Create(地址), HttpWebRequest), "multipart/form-data; boundary=" & 分隔, 正文.ToArray())
    End Function

    ''' <summary>
    ''' A GET when there is no body; error statuses throw WebException, which the 403 test relies
    ''' on.
    ''' </summary>
    Private Function 请求(ByVal 请 As HttpWebRequest, ByVal 类型 As String, ByVal 正文 As Byte()) As String
        请.CookieContainer = 会话
        If 正文 IsNot Nothing Then
            请.Method = "POST"
            请.ContentType = 类型
            Using 流 As Stream = 请.GetRequestStream()
                流.Write(正文, 0, 正文.Length)
            End Using
        End If
        Using 答 As HttpWebResponse = DirectCast(请.GetResponse(), HttpWebResponse)
            地址 = 答.ResponseUri
            Using 读 As New StreamReader(答.GetResponseStream(), Text.Encoding.UTF8)
                页面 = 读.ReadToEnd()
            End Using
        End Using
        Return 页面
    End Function
End Class

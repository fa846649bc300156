<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test runs in a new working folder holding a database made from the shipped schema, as
''' wincdr.sh makes it, with the serial file in place; forms are shown on a display (Xvfb).
''' </summary>
Module 测试环境
    Public ReadOnly 源目录 As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../004_wincdr/src"))

    Public Function 新工作目录() As String
        Dim 目录 As String = Path.Combine(Path.GetTempPath(), "wincdr-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(目录)
        Environment.CurrentDirectory = 目录
        运行("sqlite3", "'c:\dbCDR1.04.mdb' < '" & 源目录 & "/dbCDR.sql'")
        If Not File.Exists("/流水号表.xml") Then File.Copy(Path.Combine(源目录, "流水号表.xml"), "/流水号表.xml")
        Return 目录
    End Function

    ' Runs a command line through the shell in the working folder and returns what it printed.
    Public Function 运行(ByVal 程序 As String, ByVal 参数 As String) As String
        Dim 启动 As New ProcessStartInfo("/bin/sh", "-c """ & 程序 & " " & 参数.Replace("""", "\""") & """")
        启动.UseShellExecute = False
        启动.RedirectStandardOutput = True
        Using 进程 As Process = Process.Start(启动)
            Dim 输出 As String = 进程.StandardOutput.ReadToEnd()
            进程.WaitForExit()
            Return 输出.Trim()
        End Using
    End Function

    Public Function 查询(ByVal sql As String) As String
        Return 运行("sqlite3", "'c:\dbCDR1.04.mdb' """ & sql & """")
    End Function

    Public Function 写文件(ByVal 路径 As String, ByVal ParamArray 内容 As Byte()) As String
        Directory.CreateDirectory(Path.GetDirectoryName(Path.GetFullPath(路径)))
        File.WriteAllBytes(路径, 内容)
        Return Path.GetFullPath(路径)
    End Function

    Public Function 显示(Of T As Form)(ByVal 窗口 As T) As T
        窗口.Show()
        Application.DoEvents()
        Return 窗口
    End Function

    ' Opens a window through Form1's menu, as the operator does.
    Public Function 打开(Of T As Form)(ByVal 菜单 As MenuItem) As T
        菜单.PerformClick()
        Application.DoEvents()
        Return Application.OpenForms.OfType(Of T)().Last()
    End Function

    ' Runs the action; the first window of the given kind that opens meanwhile is answered by 回答,
    ' whose result is returned.
    Public Function 回答窗口(ByVal 窗口类型 As String, ByVal 回答 As Func(Of Form, String), ByVal 操作 As Action) As String
        Dim 结果 As String = Nothing
        Dim 定时器 As New Timer With {.Interval = 200}
        AddHandler 定时器.Tick, Sub()
                                 For Each 窗口 As Form In Application.OpenForms.Cast(Of Form).ToList()
                                     If 窗口.GetType().Name = 窗口类型 Then
                                         定时器.Stop()
                                         结果 = 回答(窗口)
                                         Exit For
                                     End If
                                 Next
                             End Sub
        定时器.Start()
        操作()
        定时器.Stop()
        Return 结果
    End Function

    ' Closes the message box the action shows and returns its text.
    Public Function 消息框文字(ByVal 操作 As Action) As String
        Return 回答窗口("MessageBoxForm", Function(窗口)
                                             窗口.Close()
                                             Return CStr(窗口.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(窗口))
                                         End Function, 操作)
    End Function

    ' Picks the given files in the open-file dialog the action shows.
    Public Sub 选择文件(ByVal 操作 As Action, ByVal ParamArray 文件 As String())
        回答窗口("DialogForm", Function(窗口)
                               窗口.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = String.Join(" ", 文件.Select(Function(名) """" & 名 & """"))
                               窗口.Controls.OfType(Of Button)().First(Function(b) b.Text = "Open").PerformClick()
                               Return ""
                           End Function, 操作)
    End Sub
End Module

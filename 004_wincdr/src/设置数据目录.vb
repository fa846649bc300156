' Manages a settings form for three resource folders, A, B and C, each with a path and a
' virtual-directory value kept in an XML file and shown in text boxes. On load the XML fills the
' boxes, and on closing the current box values are appended back. Each save button rebuilds the
' shared category XML from all three folders. It then walks its own folder recursively, renames
' files whose names contain filtered characters, and replaces that letter's rows in the file
' database table with one row per file. The three browse buttons share one folder dialog, and its
' 调用对象号 tells the completion handler which box gets the chosen path.
Option Strict Off
Option Explicit On 
Imports System
Imports System.IO
Imports Scripting
Imports CDWriterXPLib

Public Class 设置数据目录

    ''' <summary>
    ''' Holds the table 数据目录 with columns 路径 and 虚拟目录; rows 2, 3 and 4 are the A, B and C entries
    ''' shown in the boxes.
    ''' </summary>
    Private 数据目录表 As New DataSet
    ''' <summary>
    ''' Declared WithEvents so 选择文件夹对话框_路径选择完成 receives its 路径选择完成 event; the one instance is reused
    ''' by all three browse buttons.
    ''' </summary>
    Private WithEvents 选择文件夹对话框 As New wincdr.另存文件夹
    ''' <summary>
    ''' XML file path set by 生成表结构; 写入一条目录表 rewrites this file after every row it adds, so 生成表结构
    ''' must run first.
    ''' </summary>
    Private 根路径 As String
    ''' <summary>
    ''' Running totals shown in the status label; they are only incremented here, so they grow
    ''' across repeated scans on the same form.
    ''' </summary>
    Private 找到了文件夹数 As Long
    Private 找到了文件数 As Long

    Public Sub New()
        MyBase.New()

        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Turns every folder below 资源目录路径 into a "&gt;"-separated category string and writes it to the
    ''' category XML; if the folder does not exist, no category is written.
    ''' </summary>
    Public Sub 写入分类表(ByVal 分类表路径 As String, ByVal 资源目录路径 As String)
        Label1.Text = "正在更新分类表"
        Me.Refresh()
        Dim index As Integer
        Dim 分类表 As New 分类XML表(分类表路径)
        Dim 资源目录 As New DirectoryInfo(资源目录路径)
        If 资源目录.Exists = True Then
            ' The Collection is 1-based, hence the loop starting at 1.
            Dim 文件夹集 As Collection = 找出所有目录(资源目录) '返回文件夹
            For index = 1 To 文件夹集.Count
                Application.DoEvents()
                找到的文件状态.Text = "正在更新分数表：" & index
                Me.Refresh()
                Dim 文件夹 As DirectoryInfo = 文件夹集.Item(index)
                ' Example: with root C:\网吧刻录资源, the folder C:\网吧刻录资源\电影\动作 becomes
                ' ">theroot>电影>动作".
                ' A root given with its trailing "\" (a drive root such as D:\) keeps the separator
                ' after ">theroot".
                Dim 分类串 As String = 文件夹.FullName.Replace(资源目录.FullName.TrimEnd(Path.DirectorySeparatorChar), ">theroot")
                分类串 = 分类串.Replace(Path.DirectorySeparatorChar, ">")
                分类串 = 过滤字符串(分类串)
                分类表.写入一条分类(分类串)
            Next
            分类表.保存()
            ' Direct children are also written as ">theroot>" plus the folder Name, taken from
            ' Name rather than from the full path.
            Dim 根目录下的文件夹 As DirectoryInfo() = 资源目录.GetDirectories()
            For index = 0 To 根目录下的文件夹.Length - 1
                分类表.写入一条分类(">theroot>" & 根目录下的文件夹(index).Name)
            Next

        End If
        Label1.Text = "完成"
    End Sub
    ''' <summary>
    ''' Deletes the category file and rebuilds it from all three folder boxes in A, B, C order, so
    ''' each save button regenerates categories for every folder. A failed delete is only shown in a
    ''' message box, and the rebuild still runs.
    ''' </summary>
    Public Sub 更新所有分类表(ByVal 分类表路径 As String)
        Dim 分类文件 As New FileInfo(分类表路径)
        Try
            If 分类文件.Exists = True Then
                分类文件.Delete()
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        写入分类表(分类表路径, TextBoxA.Text)
        写入分类表(分类表路径, TextBoxB.Text)
        写入分类表(分类表路径, TextBoxC.Text)
    End Sub

    ''' <summary>
    ''' Plus and space become underscore, straight and curly single quotes and double quotes are
    ''' dropped, and hyphen and # become the full-width hyphen. Example: "Tom's Movie-1#" gives
    ''' "Toms_Movie－1－".
    ''' </summary>
    Public Function 过滤字符串(ByVal 字符串 As String) As String
        字符串 = 字符串.Replace("+", "_")
        字符串 = 字符串.Replace(" ", "_")
        字符串 = 字符串.Replace("'", "")
        字符串 = 字符串.Replace("""", "")
        字符串 = 字符串.Replace("’", "")
        字符串 = 字符串.Replace("‘", "")
        字符串 = 字符串.Replace("-", "－")
        字符串 = 字符串.Replace("#", "－")
        Return 字符串
    End Function

    Private Sub 生成表结构(ByVal 路径 As String)
        数据目录表.Clear()
        根路径 = 路径
        Dim datafile As New FileInfo(路径)
        ' When the file is absent, two placeholder rows from box A are written so that the three
        ' rows appended on closing land at indexes 2, 3 and 4.
        If datafile.Exists = True Then
            数据目录表.ReadXml(路径)
            ' Expects at least five rows, the layout the closing handler leaves; rows 0 and 1 are
            ' not shown.
            TextBoxA.Text = 数据目录表.Tables("数据目录").Rows(2).Item("路径")
            TextBoxAA.Text = 数据目录表.Tables("数据目录").Rows(2).Item("虚拟目录")
            TextBoxB.Text = 数据目录表.Tables("数据目录").Rows(3).Item("路径")
            TextBoxBB.Text = 数据目录表.Tables("数据目录").Rows(3).Item("虚拟目录")
            TextBoxC.Text = 数据目录表.Tables("数据目录").Rows(4).Item("路径")
            TextBoxCC.Text = 数据目录表.Tables("数据目录").Rows(4).Item("虚拟目录")
        Else
            数据目录表.Clear()
            数据目录表.Tables.Add("数据目录")
            数据目录表.Tables("数据目录").Columns.Add("路径")
            数据目录表.Tables("数据目录").Columns.Add("虚拟目录")
            写入一条目录表(TextBoxA.Text, TextBoxAA.Text)
            写入一条目录表(TextBoxA.Text, TextBoxAA.Text)
        End If
    End Sub
    Private Function 读出目录表()


    End Function
    ''' <summary>
    ''' Appends one path/virtual-directory row and immediately rewrites the whole DataSet to 根路径.
    ''' </summary>
    Private Function 写入一条目录表(ByVal path As String, ByVal 虚拟目录 As String)
        Dim newRow() As String = New String(1) {}
        newRow(0) = path
        newRow(1) = 虚拟目录
        数据目录表.Tables("数据目录").Rows.Add(newRow)
        数据目录表.WriteXml(根路径)

    End Function
    ''' <summary>
    ''' Recursively collects every file under 根目录: the folder's own files first, then each
    ''' subfolder's files depth first in GetDirectories order. Returns Nothing, not an empty array,
    ''' when there is no file anywhere below, which 更新数据库 guards against.
    ''' </summary>
    Private Function 找出所有文件(ByVal 根目录 As DirectoryInfo) As FileInfo()
        Application.DoEvents()
        找到了文件数 = 找到了文件数 + 根目录.GetFiles.Length
        找到的文件状态.Text = "找到了：" & 找到了文件数
        Me.Refresh()
        Dim 文件表组 As FileInfo()
        Dim 文件夹 As DirectoryInfo
        Dim 临时文件表组 As FileInfo()
        Dim 临时文件 As FileInfo
        Dim 文件表组长度 As Long
        Dim 文件夹中的文件 As FileInfo()
        Dim 下级文件夹 As DirectoryInfo
        Dim 下级文件夹中的文件 As FileInfo()
        Dim 下级文件 As FileInfo
        Dim 文件表组长度1 As Long
        Dim 文件表组1 As FileInfo()
        Dim 下级文件组 As FileInfo()
        ' Four cases: no files and no subfolders gives Nothing; subfolders only gives their merged
        ' results; files only gives GetFiles directly; files and subfolders start from the own
        ' files and append the subfolder results.
        If 根目录.GetFiles.Length = 0 Then
            If 根目录.GetDirectories.Length = 0 Then
                Return 文件表组
            Else
                For Each 文件夹 In 根目录.GetDirectories
                    临时文件表组 = 找出所有文件(文件夹)
                    If 临时文件表组 Is Nothing Then
                    Else
                        If 文件表组 Is Nothing Then
                            文件表组 = 临时文件表组
                        Else
                            For Each 临时文件 In 临时文件表组
                                ' Grows the array one slot per file: copy the current entries into
                                ' a longer array, put the new file in the last slot, then adopt
                                ' the copy.
                                ReDim 文件夹中的文件(文件表组.Length)
                                For 文件表组长度 = 0 To 文件表组.Length - 1
                                    文件夹中的文件(文件表组长度) = 文件表组(文件表组长度)
                                Next
                                文件夹中的文件(文件表组.Length) = 临时文件
                                ReDim 文件表组(文件表组.Length)
                                文件表组 = 文件夹中的文件
                            Next
                        End If
                    End If
                Next
                Return 文件表组
            End If
        Else
            If 根目录.GetDirectories.Length = 0 Then
                Return 根目录.GetFiles()
            Else
                下级文件组 = 根目录.GetFiles()
                For Each 下级文件夹 In 根目录.GetDirectories
                    下级文件夹中的文件 = 找出所有文件(下级文件夹)
                    If 下级文件夹中的文件 Is Nothing Then
                    Else
                        If 下级文件组 Is Nothing Then
                            下级文件组 = 下级文件夹中的文件
                        Else
                            For Each 下级文件 In 下级文件夹中的文件
                                ' Same one-slot growth, appending each subfolder's files after
                                ' this folder's own files.
                                ReDim 文件表组1(下级文件组.Length)
                                For 文件表组长度1 = 0 To 下级文件组.Length - 1
                                    文件表组1(文件表组长度1) = 下级文件组(文件表组长度1)
                                Next
                                文件表组1(下级文件组.Length) = 下级文件
                                ReDim 下级文件组(下级文件组.Length)
                                下级文件组 = 文件表组1
                            Next
                        End If
                    End If
                Next
                Return 下级文件组
            End If

        End If

    End Function
    ''' <summary>
    ''' Returns a 1-based Collection of all folders below 根目录, excluding 根目录 itself: first its
    ''' direct children, then each child's descendants in turn. Example: a root holding X and Y,
    ''' where X holds X1, yields X, Y, X1.
    ''' </summary>
    Private Function 找出所有目录(ByVal 根目录 As DirectoryInfo) As Collection
        Dim i As Short
        Dim Counter1 As Integer
        Dim i2 As Short
        Dim 集 As New Collection
        Dim 根目录下的文件夹 As DirectoryInfo()
        根目录下的文件夹 = 根目录.GetDirectories()
        For i = 0 To 根目录下的文件夹.Length - 1
            集.Add(根目录下的文件夹(i))
        Next
        For i2 = 0 To 根目录下的文件夹.Length - 1
            Dim 下级文件夹 As Collection = 找出所有目录(根目录下的文件夹(i2))
            If 下级文件夹.Count > 0 Then
                For Counter1 = 1 To 下级文件夹.Count
                    集.Add(下级文件夹(Counter1))
                Next
            End If
        Next
        ' This level's count is added after the recursion returns, so deeper levels are counted
        ' first.
        Application.DoEvents()
        找到了文件夹数 = 找到了文件夹数 + 根目录下的文件夹.Length
        找到的文件状态.Text = "找到了文件夹：" & 找到了文件夹数
        Me.Refresh()
        Return 集
    End Function

    ''' <summary>
    ''' Fills the ByRef outputs for one file: name without extension, full path, extension, category
    ''' path, size as text and a CD-audio note.
    ''' </summary>
    Private Sub 取得文件属性(ByVal 根目录 As DirectoryInfo, ByVal filename As String, ByRef txtfilename As String, ByRef txtfiledir As String, ByRef TxtType As String, ByRef Txtfun As String, ByRef txtsize As String, ByRef txtabout As String)
        Dim 文件 As New FileInfo(filename)
        txtfilename = 文件.Name
        TxtType = 文件.Extension
        If TxtType <> "" Then
            ' Example: "song.mp3" gives name "song" and type ".mp3".
            txtfilename = txtfilename.Replace(TxtType, "")
        End If
        txtfiledir = filename
        txtsize = 文件.Length
        ' The track list is cleared so the test insert checks only this file. With And rather than
        ' AndAlso, InsertAudioTrack runs for every file, and only an .mp3 it refuses gets the
        ' note.
        CDWriterXP1.ClearAudioTracks()
        txtabout = ""
        If Not CDWriterXP1.InsertAudioTrack(txtfiledir.ToLower, 1) And TxtType.ToLower = ".mp3" Then
            txtabout = "此文件不支持CD音乐光盘刻录！！"
        End If

        Dim Str1 As String
        ' The category is the file path minus the root and the file name, with separators turned
        ' into ">". Example: root C:\res and file C:\res\电影\动作\a.avi give "\电影\动作\", then
        ' ">电影>动作>", trimmed to ">电影>动作". A file directly in the root gives "\", so Txtfun ends up
        ' empty.
        Str1 = filename.Replace(根目录.FullName, "")
        Str1 = Str1.Replace(txtfilename & TxtType, "")
        Txtfun = Str1.Replace(Path.DirectorySeparatorChar, ">")
        If Not Txtfun.StartsWith(">") Then
            Txtfun = ">" & Txtfun.TrimEnd(">")
        End If
        Txtfun = Txtfun.TrimEnd(">")
        ' Empty text outputs become "null" and an empty size becomes "0", giving the database row
        ' placeholders; an empty Txtfun is left as it is.
        If txtsize = "" Then
            txtsize = "0"
        End If
        If filename = "" Then
            filename = "null"
        End If
        If txtfiledir = "" Then
            txtfiledir = "null"
        End If
        If txtabout = "" Then
            txtabout = "null"
        End If
        If TxtType = "" Then
            TxtType = "null"
        End If
        If Str1 = "" Then
            Str1 = "null"
        End If

    End Sub


    ''' <summary>
    ''' Fixed settings file on drive C; it is read here before any button writes to it.
    ''' </summary>
    Private Sub 设置数据目录_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        生成表结构("c:\目录表.xml")

    End Sub

    '目录代号 用A B C区分电影音乐分类
    '数据库目录 分类表路径 资源目录路径 播放路径
    Private Sub 更新数据库(ByVal 目录代号 As String, ByVal 分类表路径 As String, ByVal 资源目录路径 As String, ByVal 播放路径 As String)
        ' Rebuilds the database rows for one folder letter: categories for all folders first, then
        ' the full file scan, the delete of old rows, and one new row per file.
        Dim 资源目录 As New DirectoryInfo(资源目录路径)
        Label1.Text = "正在更新分类表"
        Me.Refresh()
        更新所有分类表(分类表路径)
        Label1.Text = "正在更新数据库,可能时间比较长"
        Me.Refresh()
        Dim 文件集 As FileInfo() = 找出所有文件(资源目录)
        ' No file anywhere below the folder: its rows are only cleared.
        If 文件集 Is Nothing Then 文件集 = New FileInfo() {}
        Dim 播放路径文件 As FileInfo
        Dim 文件号 As Integer
        ' DSfile1 is emptied so the final Update sends only this run's rows.
        DSfile1.Clear()
        ' A Form1 instance is created only to reach its connection and data adapter.
        Dim excute As New Form1
        ' Removes every row whose id starts with the folder letter; for example "A%" matches A1,
        ' A2 and so on. OleDb binds the ? by position, and the Finally closes the connection even
        ' if the delete fails.
        Dim str As String = "DELETE FROM file WHERE (id LIKE ?)"
        Dim command1 As New System.Data.OleDb.OleDbCommand(str, excute.OleDbConnection1)
        command1.Parameters.AddWithValue("@id", 目录代号 & "%")
        command1.Connection.Open()
        Try
            command1.ExecuteNonQuery()
        Finally
            excute.OleDbConnection1.Close()
        End Try

        Label1.Text = "正在更新数据库，可能时间比较长........"
        Me.Refresh()
        Dim x As Integer = 0
        Dim txtabout As String, txtfiledir As String, TxtType As String
        Dim Txtfun As String, txtsize As String, txtfilename As String
        For Each 播放路径文件 In 文件集
            Application.DoEvents()
            x = x + 1
            找到的文件状态.Text = "更新了：" & x
            Me.Refresh()
            ' A file whose name changes under 过滤字符串 is renamed in place unless the filtered name
            ' already exists, in which case it keeps its old name. FileInfo.MoveTo updates the
            ' object, so the next step reads the new path.
            If 播放路径文件.Name <> 过滤字符串(播放路径文件.Name) Then
                Dim 过滤后路径 As String = 播放路径文件.DirectoryName & Path.DirectorySeparatorChar & 过滤字符串(播放路径文件.Name)
                Dim 过滤后文件 As New FileInfo(过滤后路径)
                If 过滤后文件.Exists = False Then
                    播放路径文件.MoveTo(过滤后路径)
                End If
            End If
            取得文件属性(资源目录, 播放路径文件.FullName, txtfilename, txtfiledir, TxtType, Txtfun, txtsize, txtabout)
            文件号 = 文件号 + 1
            ' Category text is filtered the same way as file names.
            Txtfun = 过滤字符串(Txtfun)
            ' Ids run A1, A2 and so on in scan order, since 文件号 starts at 0 and is incremented
            ' before each row.
            DSfile1.file.AddfileRow(目录代号 & 文件号.ToString, txtfilename, txtfiledir, CDbl(txtsize), txtabout, TxtType, Txtfun)
        Next
        ' Sends all new rows through Form1's adapter, after the old rows were already deleted.
        excute.Sqlfile.Update(DSfile1)
        Label1.Text = "完成"
    End Sub
    ''' <summary>
    ''' Save for folder A; the B and C buttons do the same with their own boxes and the same
    ''' category file.
    ''' </summary>
    Private Sub BT保存_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT保存.Click

        更新数据库("A", "c:\分类表.xml", TextBoxA.Text, TextBoxAA.Text)

    End Sub

    ''' <summary>
    ''' Tags the shared dialog with "A" so the completion handler fills TextBoxA.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        选择文件夹对话框.调用对象号 = "A"
        选择文件夹对话框.Show()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim page的各目录 As DirectoryInfo = New DirectoryInfo("c:\网吧刻录资源")
        Dim index As Integer
        Dim 集 As Collection = 找出所有目录(page的各目录)
        For index = 1 To 集.Count
            Dim 目录 As DirectoryInfo = 集.Item(index)
            Dim Str2 As String = 目录.FullName.Replace(page的各目录.FullName, ">theroot")
            Str2 = Str2.Replace("\", ">")
        Next
    End Sub

    Private Sub BT保存B_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT保存B.Click
        更新数据库("B", "c:\分类表.xml", TextBoxB.Text, TextBoxBB.Text)
    End Sub

    ''' <summary>
    ''' Deletes all but the last two rows and then appends the current A, B and C rows. Loading five
    ''' rows deletes rows 0 to 2 and leaves five after the appends, while a fresh file has two
    ''' placeholders and also reaches five. Either way A, B and C sit at indexes 2, 3 and 4.
    ''' </summary>
    Private Sub 设置数据目录_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim counter As Short
        For counter = 0 To 数据目录表.Tables("数据目录").Rows.Count - 3
            数据目录表.Tables("数据目录").Rows(counter).Delete()
        Next
        写入一条目录表(TextBoxA.Text, TextBoxAA.Text)
        写入一条目录表(TextBoxB.Text, TextBoxBB.Text)
        写入一条目录表(TextBoxC.Text, TextBoxCC.Text)
    End Sub
    Private Sub BT保存C_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT保存C.Click
        更新数据库("C", "c:\分类表.xml", TextBoxC.Text, TextBoxCC.Text)
    End Sub

    ''' <summary>
    ''' Routes the chosen path by the tag set in the browse button, filling only the path box; any
    ''' other tag is ignored.
    ''' </summary>
    Private Sub 选择文件夹对话框_路径选择完成(ByVal 路径 As String) Handles 选择文件夹对话框.路径选择完成
        Dim 调用对象号 As String = 选择文件夹对话框.调用对象号
        If 调用对象号 = "A" Then
            TextBoxA.Text = 路径
        ElseIf 调用对象号 = "B" Then
            TextBoxB.Text = 路径
        ElseIf 调用对象号 = "C" Then
            TextBoxC.Text = 路径
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        选择文件夹对话框.调用对象号 = "B"
        选择文件夹对话框.Show()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        选择文件夹对话框.调用对象号 = "C"
        选择文件夹对话框.Show()
    End Sub

End Class

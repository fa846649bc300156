''' <summary>
''' Catalogues files picked from disk into the in-memory table DSfile1.file and saves them to the
''' database through Sqlfile. The user first picks a category in CBfun, then one or more files. Each
''' file goes through openfile, which splits its path into name and extension, reads its size,
''' checks whether the CD writer accepts it as an audio track, takes the next serial number from
''' 生成流水号 and appends a row. Rows build up in the table until Btok saves them or Bt清空 drops them.
''' Two buttons write and read the category tree in a fixed XML file.
''' </summary>
Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows 窗体设计器生成的代码 "

    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Dim filename() As String
    Dim filedir() As String
    Dim type() As String
    Dim size1() As String
    Dim about() As String
    Dim 流水号 As String
    Dim 生成流水号 As New 生成流水号



    ''' <summary>
    ''' Copied into 生成流水号 before every serial is generated, so it must be set before any file is
    ''' opened.
    ''' </summary>
    Public 根目录 As String
#End Region

    Public Sub 输入框复位()
        txtfilename.Text = ""
        txtfiledir.Text = ""
        txtsize.Text = ""
        txtabout.Text = ""
        TxtType.Text = ""
    End Sub

    ''' <summary>
    ''' Loads every row of [file], takes the id of the last row and adds one, or starts at 1 on an
    ''' empty table; it relies on the last loaded row carrying the highest id.
    ''' </summary>
    Function 取得流水号() As Integer
        Dim 新流水号 As Long '流水号
        Sqlfile.SelectCommand.CommandText = "SELECT * FROM [file]"
        Sqlfile.Fill(DSfile1.file)
        If DSfile1.file.Count > 0 Then
            新流水号 = DSfile1.file.Item(DSfile1.file.Count - 1).id
            新流水号 = 新流水号 + 1

        Else
            新流水号 = 1
        End If
        取得流水号 = 新流水号
    End Function
    Private Sub btfiledir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btfiledir.Click
        Dim I As Short
        ' "分类" is the combo box's placeholder text, so it means no category has been chosen yet.
        If CBfun.Text = "分类" Then
            MsgBox("请选择分类")
            Exit Sub
        End If
        输入框复位()
        OpenFileDialog1.Multiselect = True
        OpenFileDialog1.ShowDialog()
        ' A cancelled dialog leaves FileNames empty, so neither case runs and nothing is added.
        Select Case OpenFileDialog1.FileNames.Length
            Case 1
                ' The text box properties are passed ByRef, so VB copies each value in and writes
                ' the result back into the box after the call.
                openfile(OpenFileDialog1.FileName, txtfilename.Text, txtfiledir.Text, TxtType.Text, txtsize.Text, txtabout.Text)
            Case Is > 1
                openfile(OpenFileDialog1.FileNames, filename, filedir, type, size1, about)
                For I = 0 To OpenFileDialog1.FileNames.Length - 1
                    ' Every value is prefixed with "|", so two files give "|a|b" with a leading
                    ' separator.
                    txtfilename.Text = txtfilename.Text & "|" & filename(I)
                    txtfiledir.Text = txtfiledir.Text & "|" & filedir(I)
                    TxtType.Text = TxtType.Text & "|" & type(I)
                    txtsize.Text = txtsize.Text & "|" & size1(I)
                    txtabout.Text = txtabout.Text & "|" & about(I)
                Next
        End Select
    End Sub

    Public Sub openfile(ByVal filename As String, ByRef txtfilename As String, ByRef txtfiledir As String, ByRef TxtType As String, ByRef txtsize As String, ByRef txtabout As String)
        Dim 新流水号 As Long '流水号
        Dim Length, ipoint, i As Short
        Dim fun As String
        ' i is -1 when the path has no separator, so i + 1 = 0 and the whole string is used. For
        ' "C:\music\song.mp3": i = 8, ipoint = 13, name = Substring(9, 4) = "song", type =
        ' Substring(14, 3) = "mp3".
        i = filename.LastIndexOf(System.IO.Path.DirectorySeparatorChar)
        ipoint = filename.LastIndexOf(".")
        Length = filename.Length

        ' With no dot after the last "\", or a leading dot in the name, the whole tail after the
        ' last "\" is the name.
        If ipoint > i + 1 Then
            txtfilename = filename.Substring(i + 1, ipoint - i - 1)
            TxtType = filename.Substring(ipoint + 1, Length - ipoint - 1)
        Else
            txtfilename = filename.Substring(i + 1, Length - i - 1)
            TxtType = "null"
        End If

        txtfiledir = filename
        Dim fi As System.IO.FileInfo = New System.IO.FileInfo(filename)
        ' The Long file length becomes a string here; FileInfo.Length throws if the file does not
        ' exist.
        txtsize = fi.Length

        ' The track list is cleared so each file is tested on its own as track 1.
        CDWriterXP1.ClearAudioTracks()
        txtabout = ""
        ' Or evaluates both sides, so the insert is tried for every file, but the note is set only
        ' for an mp3 that the writer rejects.
        If CDWriterXP1.InsertAudioTrack(txtfiledir.ToLower(), 1) = True Or TxtType.ToLower <> "mp3" Then

        Else
            txtabout = "此文件不支持CD音乐光盘刻录！！"
        End If

        fun = CBfun.Text
        If txtsize = "" Then
            txtsize = "0"
        End If
        If filename = "" Then
            filename = "null"
        End If
        If txtfiledir = "" Then
            txtfiledir = "null"
        End If

        ' Empty fields are stored as the text "null" rather than left blank.
        If txtabout = "" Then
            txtabout = "null"
        End If

        If TxtType = "" Then
            TxtType = "null"
        End If

        If fun = "" Then
            fun = "null"
        End If
        生成流水号.根目录 = 根目录

        生成流水号.写入流水号(生成流水号.读取流水号 + 1)
        新流水号 = 生成流水号.读取流水号
        ' The serial is padded to seven digits, for example 42 becomes "0000042". The row stays in
        ' memory until Btok saves it.
        DSfile1.file.AddfileRow(新流水号.ToString("0000000"), txtfilename, txtfiledir, txtsize, txtabout, TxtType, fun)
    End Sub

    '从多个文件中读取信息
    Public Sub openfile(ByVal filename() As String, ByRef txtfilename() As String, ByRef txtfiledir() As String, ByRef TxtType() As String, ByRef txtsize() As String, ByRef txtabout() As String)
        ReDim txtfilename(filename.Length - 1)
        ReDim txtfiledir(filename.Length - 1)
        ReDim TxtType(filename.Length - 1)
        ReDim txtsize(filename.Length - 1)
        ReDim txtabout(filename.Length - 1)
        Dim I As Short
        For I = 0 To filename.Length - 1
            openfile(filename(I), txtfilename(I), txtfiledir(I), TxtType(I), txtsize(I), txtabout(I))
        Next
    End Sub

    ''' <summary>
    ''' Applies the same "null" defaults as openfile, but saves one row at once and stores the
    ''' serial without padding.
    ''' </summary>
    Public Sub addfile(ByVal filename As String, ByVal filedir As String, ByVal size As String, ByVal about As String, ByVal type As String, ByVal fun As String)
        Dim 新流水号 As Long '流水号
        If size = "" Then
            size = "0"
        End If
        If filename = "" Then
            filename = "null"
        End If
        If filedir = "" Then
            filedir = "null"
        End If
        Dim 文件大小 As Double = size
        If about = "" Then
            about = "null"
        End If
        If type = "" Then
            type = "null"
        End If
        If fun = "" Then
            fun = "null"
        End If
        ' Clearing first means Update sends only this row, and any rows still pending from
        ' openfile are thrown away.
        DSfile1.file.Clear()
        生成流水号.写入流水号(生成流水号.读取流水号 + 1)
        新流水号 = 生成流水号.读取流水号
        DSfile1.file.AddfileRow(新流水号.ToString, filename, filedir, size, about, type, fun)
        Sqlfile.Update(DSfile1.file)
    End Sub

    ''' <summary>
    ''' Every array must be at least as long as filename, and the same category is used for every
    ''' file.
    ''' </summary>
    Public Sub addfile(ByVal filename() As String, ByVal filedir() As String, ByVal size() As String, ByVal about() As String, ByVal type() As String, ByVal fun As String)
        Dim I As Short
        For I = 0 To filename.Length - 1
            addfile(filename(I), filedir(I), size(I), about(I), type(I), fun)
        Next
    End Sub

    Private Sub Btok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btok.Click

        ' Sends the added rows to the database, then empties the table and the input boxes so the
        ' next batch starts fresh.
        Sqlfile.Update(DSfile1.file)
        MsgBox("已保存到数据库")
        DSfile1.file.Clear()
        输入框复位()
    End Sub




    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Dim 设置 As New 设置数据目录
        设置.Show()
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Dim 网址 As New webURLset
        网址.Show()
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Dim ff As New findfile
        ff.Show()
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Dim cd As DoCDR
        cd = New DoCDR
        cd.Show()
    End Sub

    Private Sub Form1_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        ' Keeps the group box 40 pixels narrower than the form as it is resized.
        GroupBox1.Width = Me.Width - 40
    End Sub

    Private Sub 帮助标签_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles 帮助标签.LinkClicked
        Dim 帮助 As New 帮助窗口
        帮助.Show()
        帮助.发布信息("单击左边的文件夹图标：单个文件输入。                     " & Chr(13) & "单击右边的文件夹图标：多个文件输入")
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    Private Sub Bt清空_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bt清空.Click
        DSfile1.file.Clear()
    End Sub

    '添加分类到文件中
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' A category is a path such as ">theroot>音乐"; text without ">" is none.
        If CBfun.Text.IndexOf(">") < 0 Then
            MsgBox("请选择分类")
            Exit Sub
        End If
        ' Both XML buttons read and write the same fixed file, c:\aa.xml.
        Dim xml1 As New 分类XML表("c:\aa.xml")
        xml1.写入一条分类(CBfun.Text)
        xml1.保存()
    End Sub

    '读出下一级分类，并写入文件输出表.xml
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim xml1 As New 分类XML表("c:\aa.xml")
        ' The categories one level below the chosen path are written out to another fixed file.
        xml1.读出下一级分类表(CBfun.Text).WriteXml("c:\输出表.xml")

    End Sub


End Class

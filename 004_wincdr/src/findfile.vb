''' <summary>
''' The search window: the [file] rows whose name and category hold the texts entered, selected as
''' the web site's main page selects them.
''' </summary>
Public Class findfile
    Inherits System.Windows.Forms.Form

#Region " Windows 窗体设计器生成的代码 "

    ''' <summary>
    ''' InitializeComponent binds DataGrid1 to DSfile1's file table, so the grid shows each search
    ''' result.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TXTfindtext As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TXTfun As System.Windows.Forms.TextBox
    Friend WithEvents BTfindok As System.Windows.Forms.Button
    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid
    Friend WithEvents DSfile1 As wincdr.DSfile

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.TXTfindtext = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TXTfun = New System.Windows.Forms.TextBox
        Me.BTfindok = New System.Windows.Forms.Button
        Me.DataGrid1 = New System.Windows.Forms.DataGrid
        Me.DSfile1 = New wincdr.DSfile
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'Label1
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "文件名："
        'TXTfindtext
        Me.TXTfindtext.Location = New System.Drawing.Point(64, 12)
        Me.TXTfindtext.Name = "TXTfindtext"
        Me.TXTfindtext.Size = New System.Drawing.Size(160, 21)
        Me.TXTfindtext.TabIndex = 1
        Me.TXTfindtext.Text = ""
        'Label2
        Me.Label2.Location = New System.Drawing.Point(240, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "分类："
        'TXTfun
        Me.TXTfun.Location = New System.Drawing.Point(280, 12)
        Me.TXTfun.Name = "TXTfun"
        Me.TXTfun.Size = New System.Drawing.Size(160, 21)
        Me.TXTfun.TabIndex = 3
        Me.TXTfun.Text = ""
        'BTfindok
        Me.BTfindok.Location = New System.Drawing.Point(456, 11)
        Me.BTfindok.Name = "BTfindok"
        Me.BTfindok.Size = New System.Drawing.Size(56, 23)
        Me.BTfindok.TabIndex = 4
        Me.BTfindok.Text = "查找"
        'DataGrid1
        Me.DataGrid1.DataMember = "file"
        Me.DataGrid1.DataSource = Me.DSfile1
        Me.DataGrid1.Location = New System.Drawing.Point(16, 48)
        Me.DataGrid1.Name = "DataGrid1"
        Me.DataGrid1.Size = New System.Drawing.Size(600, 296)
        Me.DataGrid1.TabIndex = 5
        'findfile
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(632, 357)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.DataGrid1, Me.BTfindok, Me.TXTfun, Me.Label2, Me.TXTfindtext, Me.Label1})
        Me.Name = "findfile"
        Me.Text = "查找文件"
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

    Private Sub BTfindok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTfindok.Click
        Dim adapter As New System.Data.OleDb.OleDbDataAdapter
        ' The parameters are positional, so they must be added in the order of the ? marks. An
        ' empty text box gives "%%", which matches any non-null value. Rows with size1 of zero or
        ' less are never returned.
        adapter.SelectCommand = New System.Data.OleDb.OleDbCommand("SELECT * FROM [file]  WHERE (filename LIKE ?) AND  (fun LIKE ?) AND (size1 > 0)", New maindata().OleDbConnection1)
        adapter.SelectCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("filename", "%" & TXTfindtext.Text & "%"))
        adapter.SelectCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("fun", "%" & TXTfun.Text & "%"))
        ' Clear removes rows from the previous search. Without it, the id key would merge the new
        ' rows into the old ones and keep rows that no longer match.
        DSfile1.file.Clear()
        adapter.Fill(DSfile1.file)
    End Sub
End Class

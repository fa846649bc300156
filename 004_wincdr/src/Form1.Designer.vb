Partial Class Form1
#Region "Windows 窗体设计器生成的代码 "

    'Form 重写 dispose 以清理组件列表。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btfiledir As System.Windows.Forms.Button
    Friend WithEvents OleDbSelectCommand1 As System.Data.OleDb.OleDbCommand
    Friend WithEvents Btok As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents la文件类型 As System.Windows.Forms.Label
    Friend WithEvents DSfile1 As wincdr.DSfile
    Friend WithEvents TxtType As System.Windows.Forms.TextBox
    Friend WithEvents Bt清空 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents txtabout As System.Windows.Forms.TextBox
    Friend WithEvents CDWriterXP1 As AxCDWriterXPLib.AxCDWriterXP
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents txtfilename As System.Windows.Forms.TextBox
    Friend WithEvents DBbuybus1 As wincdr.DBbuybus
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtsize As System.Windows.Forms.TextBox
    Friend WithEvents OleDbConnection1 As System.Data.OleDb.OleDbConnection
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents txtfiledir As System.Windows.Forms.TextBox
    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CBfun As System.Windows.Forms.ComboBox
    Friend WithEvents OleDbInsertCommand1 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbDeleteCommand1 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbUpdateCommand1 As System.Data.OleDb.OleDbCommand
    Friend WithEvents Sqlfile As System.Data.OleDb.OleDbDataAdapter
    Friend WithEvents 路径 As System.Windows.Forms.Label
    Friend WithEvents 帮助标签 As System.Windows.Forms.LinkLabel

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Button1 = New System.Windows.Forms.Button
        Me.btfiledir = New System.Windows.Forms.Button
        Me.OleDbSelectCommand1 = New System.Data.OleDb.OleDbCommand
        Me.OleDbConnection1 = New System.Data.OleDb.OleDbConnection
        Me.Btok = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.la文件类型 = New System.Windows.Forms.Label
        Me.DSfile1 = New wincdr.DSfile
        Me.TxtType = New System.Windows.Forms.TextBox
        Me.Bt清空 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.txtabout = New System.Windows.Forms.TextBox
        Me.CDWriterXP1 = New AxCDWriterXPLib.AxCDWriterXP
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.txtfilename = New System.Windows.Forms.TextBox
        Me.DBbuybus1 = New wincdr.DBbuybus
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtsize = New System.Windows.Forms.TextBox
        Me.txtfiledir = New System.Windows.Forms.TextBox
        Me.DataGrid1 = New System.Windows.Forms.DataGrid
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.CBfun = New System.Windows.Forms.ComboBox
        Me.OleDbInsertCommand1 = New System.Data.OleDb.OleDbCommand
        Me.OleDbDeleteCommand1 = New System.Data.OleDb.OleDbCommand
        Me.OleDbUpdateCommand1 = New System.Data.OleDb.OleDbCommand
        Me.Sqlfile = New System.Data.OleDb.OleDbDataAdapter
        Me.路径 = New System.Windows.Forms.Label
        Me.帮助标签 = New System.Windows.Forms.LinkLabel
        CType(Me.DSfile1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CDWriterXP1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DBbuybus1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "文件名："
        '
        'txtfilename
        '
        Me.txtfilename.Location = New System.Drawing.Point(88, 12)
        Me.txtfilename.Name = "txtfilename"
        Me.txtfilename.Size = New System.Drawing.Size(240, 21)
        Me.txtfilename.TabIndex = 1
        Me.txtfilename.Text = ""
        '
        'btfiledir
        '
        Me.btfiledir.Location = New System.Drawing.Point(336, 11)
        Me.btfiledir.Name = "btfiledir"
        Me.btfiledir.Size = New System.Drawing.Size(40, 23)
        Me.btfiledir.TabIndex = 2
        Me.btfiledir.Text = "。。"
        '
        '路径
        '
        Me.路径.Location = New System.Drawing.Point(16, 44)
        Me.路径.Name = "路径"
        Me.路径.Size = New System.Drawing.Size(64, 16)
        Me.路径.TabIndex = 3
        Me.路径.Text = "路径："
        '
        'txtfiledir
        '
        Me.txtfiledir.Location = New System.Drawing.Point(88, 40)
        Me.txtfiledir.Name = "txtfiledir"
        Me.txtfiledir.Size = New System.Drawing.Size(288, 21)
        Me.txtfiledir.TabIndex = 4
        Me.txtfiledir.Text = ""
        '
        'la文件类型
        '
        Me.la文件类型.Location = New System.Drawing.Point(16, 72)
        Me.la文件类型.Name = "la文件类型"
        Me.la文件类型.Size = New System.Drawing.Size(64, 16)
        Me.la文件类型.TabIndex = 5
        Me.la文件类型.Text = "文件类型："
        '
        'TxtType
        '
        Me.TxtType.Location = New System.Drawing.Point(88, 68)
        Me.TxtType.Name = "TxtType"
        Me.TxtType.Size = New System.Drawing.Size(96, 21)
        Me.TxtType.TabIndex = 6
        Me.TxtType.Text = ""
        '
        'txtsize
        '
        Me.txtsize.Location = New System.Drawing.Point(192, 68)
        Me.txtsize.Name = "txtsize"
        Me.txtsize.Size = New System.Drawing.Size(184, 21)
        Me.txtsize.TabIndex = 7
        Me.txtsize.Text = ""
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 100)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 16)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "说明："
        '
        'txtabout
        '
        Me.txtabout.Location = New System.Drawing.Point(88, 96)
        Me.txtabout.Name = "txtabout"
        Me.txtabout.Size = New System.Drawing.Size(288, 21)
        Me.txtabout.TabIndex = 9
        Me.txtabout.Text = ""
        '
        'CBfun
        '
        Me.CBfun.Location = New System.Drawing.Point(400, 12)
        Me.CBfun.Name = "CBfun"
        Me.CBfun.Size = New System.Drawing.Size(200, 20)
        Me.CBfun.TabIndex = 10
        Me.CBfun.Text = "分类"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(400, 40)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(96, 23)
        Me.Button1.TabIndex = 11
        Me.Button1.Text = "添加分类"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(504, 40)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(96, 23)
        Me.Button2.TabIndex = 12
        Me.Button2.Text = "读出下一级分类"
        '
        'Btok
        '
        Me.Btok.Location = New System.Drawing.Point(400, 94)
        Me.Btok.Name = "Btok"
        Me.Btok.Size = New System.Drawing.Size(64, 23)
        Me.Btok.TabIndex = 13
        Me.Btok.Text = "保存"
        '
        'Bt清空
        '
        Me.Bt清空.Location = New System.Drawing.Point(472, 94)
        Me.Bt清空.Name = "Bt清空"
        Me.Bt清空.Size = New System.Drawing.Size(64, 23)
        Me.Bt清空.TabIndex = 14
        Me.Bt清空.Text = "清空"
        '
        '帮助标签
        '
        Me.帮助标签.Location = New System.Drawing.Point(552, 98)
        Me.帮助标签.Name = "帮助标签"
        Me.帮助标签.Size = New System.Drawing.Size(48, 16)
        Me.帮助标签.TabIndex = 15
        Me.帮助标签.TabStop = True
        Me.帮助标签.Text = "帮助"
        '
        'CDWriterXP1
        '
        Me.CDWriterXP1.Enabled = True
        Me.CDWriterXP1.Location = New System.Drawing.Point(608, 8)
        Me.CDWriterXP1.Name = "CDWriterXP1"
        Me.CDWriterXP1.Size = New System.Drawing.Size(32, 32)
        Me.CDWriterXP1.TabIndex = 16
        '
        'DSfile1
        '
        Me.DSfile1.DataSetName = "DSfile"
        Me.DSfile1.Locale = New System.Globalization.CultureInfo("zh-CN")
        Me.DSfile1.Namespace = "http://www.tempuri.org/DSfile.xsd"
        '
        'DBbuybus1
        '
        Me.DBbuybus1.DataSetName = "DBbuybus"
        Me.DBbuybus1.Locale = New System.Globalization.CultureInfo("zh-CN")
        '
        'DataGrid1
        '
        Me.DataGrid1.DataMember = "file"
        Me.DataGrid1.DataSource = Me.DSfile1
        Me.DataGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGrid1.Name = "DataGrid1"
        Me.DataGrid1.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.DataGrid1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 128)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(640, 256)
        Me.GroupBox1.TabIndex = 17
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "文件"
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem2, Me.MenuItem3, Me.MenuItem4})
        Me.MenuItem1.Index = 0
        Me.MenuItem1.Text = "设置数据目录"
        Me.MenuItem2.Index = 1
        Me.MenuItem2.Text = "网页地址设置"
        Me.MenuItem3.Index = 2
        Me.MenuItem3.Text = "查找文件"
        Me.MenuItem4.Index = 3
        Me.MenuItem4.Text = "刻录"
        '
        'OleDbConnection1
        '
        Me.OleDbConnection1.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Password="""";User ID=Admin;Data Source=c:\dbCDR1.04.mdb"
        '
        'OleDbSelectCommand1
        '
        Me.OleDbSelectCommand1.CommandText = "SELECT id, filename, filedir, size1, about, type, fun FROM [file]"
        Me.OleDbSelectCommand1.Connection = Me.OleDbConnection1
        '
        'OleDbInsertCommand1
        '
        Me.OleDbInsertCommand1.CommandText = "INSERT INTO [file] (id, filename, filedir, size1, about, type, fun) VALUES (?, ?, ?, ?, ?, ?, ?)"
        Me.OleDbInsertCommand1.Connection = Me.OleDbConnection1
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("id", System.Data.OleDb.OleDbType.VarWChar, 50, "id"))
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("filename", System.Data.OleDb.OleDbType.VarWChar, 255, "filename"))
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("filedir", System.Data.OleDb.OleDbType.VarWChar, 255, "filedir"))
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("size1", System.Data.OleDb.OleDbType.Double, 0, "size1"))
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("about", System.Data.OleDb.OleDbType.VarWChar, 255, "about"))
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("type", System.Data.OleDb.OleDbType.VarWChar, 50, "type"))
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("fun", System.Data.OleDb.OleDbType.VarWChar, 255, "fun"))
        '
        'OleDbUpdateCommand1
        '
        Me.OleDbUpdateCommand1.CommandText = "UPDATE [file] SET id = ?, filename = ?, filedir = ?, size1 = ?, about = ?, type = ?, fun = ? WHERE (id = ?)"
        Me.OleDbUpdateCommand1.Connection = Me.OleDbConnection1
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("id", System.Data.OleDb.OleDbType.VarWChar, 50, "id"))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("filename", System.Data.OleDb.OleDbType.VarWChar, 255, "filename"))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("filedir", System.Data.OleDb.OleDbType.VarWChar, 255, "filedir"))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("size1", System.Data.OleDb.OleDbType.Double, 0, "size1"))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("about", System.Data.OleDb.OleDbType.VarWChar, 255, "about"))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("type", System.Data.OleDb.OleDbType.VarWChar, 50, "type"))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("fun", System.Data.OleDb.OleDbType.VarWChar, 255, "fun"))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_id", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "id", System.Data.DataRowVersion.Original, Nothing))
        '
        'OleDbDeleteCommand1
        '
        Me.OleDbDeleteCommand1.CommandText = "DELETE FROM [file] WHERE (id = ?)"
        Me.OleDbDeleteCommand1.Connection = Me.OleDbConnection1
        Me.OleDbDeleteCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_id", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "id", System.Data.DataRowVersion.Original, Nothing))
        '
        'Sqlfile
        '
        Me.Sqlfile.DeleteCommand = Me.OleDbDeleteCommand1
        Me.Sqlfile.InsertCommand = Me.OleDbInsertCommand1
        Me.Sqlfile.SelectCommand = Me.OleDbSelectCommand1
        Me.Sqlfile.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "file")})
        Me.Sqlfile.UpdateCommand = Me.OleDbUpdateCommand1
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(656, 393)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.GroupBox1, Me.CDWriterXP1, Me.帮助标签, Me.Bt清空, Me.Btok, Me.Button2, Me.Button1, Me.CBfun, Me.txtabout, Me.Label2, Me.txtsize, Me.TxtType, Me.la文件类型, Me.txtfiledir, Me.路径, Me.btfiledir, Me.txtfilename, Me.Label1})
        Me.Menu = Me.MainMenu1
        Me.Name = "Form1"
        Me.Text = "网吧刻录资源输入"
        CType(Me.DSfile1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CDWriterXP1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DBbuybus1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class

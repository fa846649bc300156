Partial Class 设置数据目录
    Inherits System.Windows.Forms.Form

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)

        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If

        MyBase.Dispose(disposing)

    End Sub

    Friend WithEvents TextBoxC As System.Windows.Forms.TextBox
    Friend WithEvents CDWriterXP1 As AxCDWriterXPLib.AxCDWriterXP
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents BT保存 As System.Windows.Forms.Button
    Friend WithEvents TextBoxA As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextBoxAA As System.Windows.Forms.TextBox
    Friend WithEvents 找到的文件状态 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents TextBoxBB As System.Windows.Forms.TextBox
    Friend WithEvents BT保存B As System.Windows.Forms.Button
    Friend WithEvents TextBoxB As System.Windows.Forms.TextBox
    Friend WithEvents BT保存C As System.Windows.Forms.Button
    Friend WithEvents TextBoxCC As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DSfile1 As wincdr.DSfile
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(设置数据目录))
        Me.TextBoxA = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.BT保存 = New System.Windows.Forms.Button
        Me.DSfile1 = New wincdr.DSfile
        Me.CDWriterXP1 = New AxCDWriterXPLib.AxCDWriterXP
        Me.Label1 = New System.Windows.Forms.Label
        Me.TextBoxAA = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.找到的文件状态 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.TextBoxBB = New System.Windows.Forms.TextBox
        Me.BT保存B = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.TextBoxB = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.TextBoxCC = New System.Windows.Forms.TextBox
        Me.BT保存C = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.TextBoxC = New System.Windows.Forms.TextBox
        CType(Me.DSfile1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CDWriterXP1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TextBoxA
        '
        Me.TextBoxA.Location = New System.Drawing.Point(144, 48)
        Me.TextBoxA.Name = "TextBoxA"
        Me.TextBoxA.Size = New System.Drawing.Size(248, 21)
        Me.TextBoxA.TabIndex = 1
        Me.TextBoxA.Text = "C:\网吧刻录资源"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(432, 48)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(40, 23)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "。。"
        '
        'BT保存
        '
        Me.BT保存.Location = New System.Drawing.Point(432, 80)
        Me.BT保存.Name = "BT保存"
        Me.BT保存.Size = New System.Drawing.Size(40, 23)
        Me.BT保存.TabIndex = 3
        Me.BT保存.Text = "更新"
        '
        'DSfile1
        '
        Me.DSfile1.DataSetName = "DSfile"
        Me.DSfile1.Locale = New System.Globalization.CultureInfo("zh-CN")
        Me.DSfile1.Namespace = "http://www.tempuri.org/DSfile.xsd"
        '
        'CDWriterXP1
        '
        Me.CDWriterXP1.Enabled = True
        Me.CDWriterXP1.Location = New System.Drawing.Point(432, 0)
        Me.CDWriterXP1.Name = "CDWriterXP1"
        Me.CDWriterXP1.OcxState = CType(resources.GetObject("CDWriterXP1.OcxState"), AxCDWriterXPLib.AxCDWriterXP.State)
        Me.CDWriterXP1.Size = New System.Drawing.Size(32, 32)
        Me.CDWriterXP1.TabIndex = 17
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 344)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 14)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "状态"
        '
        'TextBoxAA
        '
        Me.TextBoxAA.Location = New System.Drawing.Point(144, 80)
        Me.TextBoxAA.Name = "TextBoxAA"
        Me.TextBoxAA.Size = New System.Drawing.Size(248, 21)
        Me.TextBoxAA.TabIndex = 19
        Me.TextBoxAA.Text = "http://你的ip地址/所在目录的虚拟目录"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 16)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "所在目录的路径："
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(128, 23)
        Me.Label3.TabIndex = 21
        Me.Label3.Text = "所在目录的虚拟目录："
        '
        '找到的文件状态
        '
        Me.找到的文件状态.AutoSize = True
        Me.找到的文件状态.Location = New System.Drawing.Point(24, 376)
        Me.找到的文件状态.Name = "找到的文件状态"
        Me.找到的文件状态.Size = New System.Drawing.Size(11, 14)
        Me.找到的文件状态.TabIndex = 23
        Me.找到的文件状态.Text = "0"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 176)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(128, 23)
        Me.Label4.TabIndex = 29
        Me.Label4.Text = "所在目录的虚拟目录："
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 152)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(112, 16)
        Me.Label5.TabIndex = 28
        Me.Label5.Text = "所在目录的路径："
        '
        'TextBoxBB
        '
        Me.TextBoxBB.Location = New System.Drawing.Point(144, 176)
        Me.TextBoxBB.Name = "TextBoxBB"
        Me.TextBoxBB.Size = New System.Drawing.Size(248, 21)
        Me.TextBoxBB.TabIndex = 27
        Me.TextBoxBB.Text = "http://你的ip地址/所在目录的虚拟目录"
        '
        'BT保存B
        '
        Me.BT保存B.Location = New System.Drawing.Point(432, 176)
        Me.BT保存B.Name = "BT保存B"
        Me.BT保存B.Size = New System.Drawing.Size(40, 23)
        Me.BT保存B.TabIndex = 26
        Me.BT保存B.Text = "更新"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(432, 144)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(40, 23)
        Me.Button3.TabIndex = 25
        Me.Button3.Text = "。。"
        '
        'TextBoxB
        '
        Me.TextBoxB.Location = New System.Drawing.Point(144, 144)
        Me.TextBoxB.Name = "TextBoxB"
        Me.TextBoxB.Size = New System.Drawing.Size(248, 21)
        Me.TextBoxB.TabIndex = 24
        Me.TextBoxB.Text = "C:\网吧刻录资源"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 272)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(128, 23)
        Me.Label6.TabIndex = 35
        Me.Label6.Text = "所在目录的虚拟目录："
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 248)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(112, 16)
        Me.Label7.TabIndex = 34
        Me.Label7.Text = "所在目录的路径："
        '
        'TextBoxCC
        '
        Me.TextBoxCC.Location = New System.Drawing.Point(144, 272)
        Me.TextBoxCC.Name = "TextBoxCC"
        Me.TextBoxCC.Size = New System.Drawing.Size(248, 21)
        Me.TextBoxCC.TabIndex = 33
        Me.TextBoxCC.Text = "http://你的ip地址/所在目录的虚拟目录"
        '
        'BT保存C
        '
        Me.BT保存C.Location = New System.Drawing.Point(432, 272)
        Me.BT保存C.Name = "BT保存C"
        Me.BT保存C.Size = New System.Drawing.Size(40, 23)
        Me.BT保存C.TabIndex = 32
        Me.BT保存C.Text = "更新"
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(432, 240)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(40, 23)
        Me.Button5.TabIndex = 31
        Me.Button5.Text = "。。"
        '
        'TextBoxC
        '
        Me.TextBoxC.Location = New System.Drawing.Point(144, 240)
        Me.TextBoxC.Name = "TextBoxC"
        Me.TextBoxC.Size = New System.Drawing.Size(248, 21)
        Me.TextBoxC.TabIndex = 30
        Me.TextBoxC.Text = "C:\网吧刻录资源"
        '
        '设置数据目录
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(804, 405)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label6, Me.Label7, Me.TextBoxCC, Me.BT保存C, Me.Button5, Me.TextBoxC, Me.Label4, Me.Label5, Me.TextBoxBB, Me.BT保存B, Me.Button3, Me.TextBoxB, Me.找到的文件状态, Me.Label3, Me.Label2, Me.TextBoxAA, Me.Label1, Me.CDWriterXP1, Me.BT保存, Me.Button1, Me.TextBoxA})
        Me.Name = "设置数据目录"
        Me.Text = "设置""音乐、电影、游戏、软伯""所在目录"
        CType(Me.DSfile1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CDWriterXP1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class

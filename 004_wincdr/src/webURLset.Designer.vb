Partial Class webURLset
    Inherits System.Windows.Forms.Form

    Friend WithEvents BTOK As System.Windows.Forms.Button
    Friend WithEvents TextYourIP As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Textwebfile As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Lbweblink As System.Windows.Forms.Label

    'Form 重写 Dispose，以清理组件列表。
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

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.TextYourIP = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Textwebfile = New System.Windows.Forms.TextBox
        Me.Lbweblink = New System.Windows.Forms.Label
        Me.BTOK = New System.Windows.Forms.Button
        Me.SuspendLayout()
        'Label1
        Me.Label1.Location = New System.Drawing.Point(32, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "你的IP地址："
        'TextYourIP
        Me.TextYourIP.Location = New System.Drawing.Point(168, 40)
        Me.TextYourIP.Name = "TextYourIP"
        Me.TextYourIP.Size = New System.Drawing.Size(160, 21)
        Me.TextYourIP.TabIndex = 1
        Me.TextYourIP.Text = ""
        'Label2
        Me.Label2.Location = New System.Drawing.Point(32, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(128, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Tag = ""
        Me.Label2.Text = "安装时的虚拟目录："
        'Textwebfile
        Me.Textwebfile.Location = New System.Drawing.Point(168, 72)
        Me.Textwebfile.Name = "Textwebfile"
        Me.Textwebfile.Size = New System.Drawing.Size(160, 21)
        Me.Textwebfile.TabIndex = 3
        Me.Textwebfile.Text = ""
        'Lbweblink
        Me.Lbweblink.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lbweblink.ForeColor = System.Drawing.Color.Blue
        Me.Lbweblink.Location = New System.Drawing.Point(32, 112)
        Me.Lbweblink.Name = "Lbweblink"
        Me.Lbweblink.Size = New System.Drawing.Size(232, 16)
        Me.Lbweblink.TabIndex = 4
        Me.Lbweblink.Text = "http://"
        'BTOK
        Me.BTOK.Location = New System.Drawing.Point(168, 152)
        Me.BTOK.Name = "BTOK"
        Me.BTOK.Size = New System.Drawing.Size(64, 24)
        Me.BTOK.TabIndex = 5
        Me.BTOK.Text = "更改"
        'webURLset
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(424, 197)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.BTOK, Me.Lbweblink, Me.Textwebfile, Me.Label2, Me.TextYourIP, Me.Label1})
        Me.Name = "webURLset"
        Me.Text = " 网页地址设置"
        Me.ResumeLayout(False)

    End Sub

End Class

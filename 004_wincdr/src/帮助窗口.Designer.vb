Partial Class 帮助窗口
    Inherits System.Windows.Forms.Form

    Friend WithEvents 显示内容框 As System.Windows.Forms.TextBox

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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.显示内容框 = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '显示内容框
        Me.显示内容框.ForeColor = System.Drawing.SystemColors.WindowText
        Me.显示内容框.Location = New System.Drawing.Point(8, 8)
        Me.显示内容框.Multiline = True
        Me.显示内容框.Name = "显示内容框"
        Me.显示内容框.Size = New System.Drawing.Size(352, 240)
        Me.显示内容框.TabIndex = 0
        Me.显示内容框.Text = ""
        '帮助窗口
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(368, 261)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.显示内容框})
        Me.Name = "帮助窗口"
        Me.Text = "帮助窗口"
        Me.ResumeLayout(False)

    End Sub

End Class

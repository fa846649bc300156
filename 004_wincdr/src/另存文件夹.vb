''' <summary>
''' The folder chooser of 设置数据目录: one instance is shown again and again; 确定 hands the chosen
''' folder to whoever asked (调用对象号 says which box) and hides the window, and so does closing it.
''' </summary>
Public Class 另存文件夹
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Not read anywhere in this form; the 路径选择完成 handler gets only the path, so it can read this
    ''' to tell which box asked.
    ''' </summary>
    Public 调用对象号 As String
    Public Event 路径选择完成(ByVal 路径 As String)

#Region " Windows 窗体设计器生成的代码 "

    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

    End Sub

    Friend WithEvents 路径框 As System.Windows.Forms.TextBox
    Friend WithEvents 浏览按钮 As System.Windows.Forms.Button
    Friend WithEvents 确定按钮 As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.路径框 = New System.Windows.Forms.TextBox
        Me.浏览按钮 = New System.Windows.Forms.Button
        Me.确定按钮 = New System.Windows.Forms.Button
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.SuspendLayout()
        '路径框
        Me.路径框.Location = New System.Drawing.Point(16, 16)
        Me.路径框.Name = "路径框"
        Me.路径框.Size = New System.Drawing.Size(296, 21)
        Me.路径框.TabIndex = 0
        Me.路径框.Text = ""
        '浏览按钮
        Me.浏览按钮.Location = New System.Drawing.Point(320, 16)
        Me.浏览按钮.Name = "浏览按钮"
        Me.浏览按钮.Size = New System.Drawing.Size(40, 23)
        Me.浏览按钮.TabIndex = 1
        Me.浏览按钮.Text = "。。"
        '确定按钮
        Me.确定按钮.Location = New System.Drawing.Point(144, 56)
        Me.确定按钮.Name = "确定按钮"
        Me.确定按钮.Size = New System.Drawing.Size(64, 24)
        Me.确定按钮.TabIndex = 2
        Me.确定按钮.Text = "确定"
        '另存文件夹
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(376, 93)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.确定按钮, Me.浏览按钮, Me.路径框})
        Me.Name = "另存文件夹"
        Me.Text = "选择文件夹"
        Me.ResumeLayout(False)

    End Sub

#End Region

    Private Sub 浏览按钮_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 浏览按钮.Click
        ' Opens the dialog at the typed path; if the dialog is cancelled, the box keeps its text.
        FolderBrowserDialog1.SelectedPath = 路径框.Text
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then
            路径框.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    Private Sub 确定按钮_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 确定按钮.Click
        RaiseEvent 路径选择完成(路径框.Text)
        Hide()
    End Sub

    Private Sub 另存文件夹_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Cancelling the close keeps the one instance alive, so it can be shown again later.
        e.Cancel = True
        Hide()
    End Sub
End Class

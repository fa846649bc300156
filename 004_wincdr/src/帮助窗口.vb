''' <summary>
''' A form that shows, in its 显示内容框 box, whatever text a caller passes to 发布信息. Its Load handler
''' does nothing.
''' </summary>
Public Class 帮助窗口
    Inherits System.Windows.Forms.Form

#Region " Windows 窗体设计器生成的代码 "

    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

    End Sub

#End Region

    Private Sub 帮助窗口_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    Public Sub 发布信息(ByVal 内容 As String)
        显示内容框.Text = 内容
    End Sub
End Class

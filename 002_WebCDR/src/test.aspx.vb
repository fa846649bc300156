''' <summary>
''' On every load the page advances the serial number kept in an XML file by 生成流水号 and writes the
''' new value into the response. The read-increment-write and the read-back run inside one SyncLock
''' on the 生成流水号 type, so concurrent requests in this process take turns instead of reading the same
''' old number.
''' </summary>
Public Class test
    Inherits System.Web.UI.Page

#Region " Web 窗体设计器生成的代码 "

    '该调用是 Web 窗体设计器所必需的。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

    End Sub
    Private Sub Page_Init(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Init
        'CODEGEN: Web 窗体设计器要求该方法调用。
        '不要使用代码编辑器修改它。
        InitializeComponent()
    End Sub

#End Region

    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '在此处放置用于初始化该页的用户代码
        Dim 流水号 As New 生成流水号
        SyncLock GetType(生成流水号)
            流水号.生成新dsXML()
            Response.Write(流水号.读取流水号())
        End SyncLock
    End Sub

End Class

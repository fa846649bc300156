Imports System
Imports System.Data


Public Class 初始化
    Public 根目录 As String
    Public 数据库字符串 As String
    Sub New()
    End Sub
    Sub 生成新dsXML()


    End Sub
    ''' <summary>
    ''' Overwrites init.xml with one row: 项目 "数据库字符串", 内容 the current setting.
    ''' </summary>
    Sub 更新初始化()
        Dim ds流水号 As New DataSet("初始化")
        Dim 流水号行 As String()
        Dim 流水号表 As New DataTable("初始化表")
        流水号表.Columns.Add("项目", Type.GetType("System.String"))
        流水号表.Columns.Add("内容", Type.GetType("System.String"))

        ds流水号.Tables.Add(流水号表)
        流水号行 = New String(1) {}

        流水号行(0) = "数据库字符串"
        流水号行(1) = 数据库字符串

        ds流水号.Tables("初始化表").Rows.Add(流水号行)
        ds流水号.WriteXml(根目录 & System.IO.Path.DirectorySeparatorChar & "init.xml")


    End Sub
    ''' <summary>
    ''' 根目录 must be set first; only 内容 of row 0 is read.
    ''' </summary>
    Public Sub 读取初始化()
        Dim ds流水号 As New DataSet("初始化")
        ds流水号.ReadXml(根目录 & System.IO.Path.DirectorySeparatorChar & "init.xml")
        数据库字符串 = ds流水号.Tables("初始化表").Rows(0).Item("内容")

    End Sub

End Class

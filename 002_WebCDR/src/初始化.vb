' Saves and loads the database connection string as one item/content row in init.xml under 根目录,
' which must be set before either call.
Imports System
Imports System.Data


Public Class 初始化
    Public 根目录 As String
    Public 数据库字符串 As String
    Sub New()
    End Sub
    Sub 生成新dsXML()


    End Sub
    Sub 更新初始化()
        Dim ds初始化 As New DataSet("初始化")
        Dim 初始化行 As String()
        Dim 初始化表 As New DataTable("初始化表")
        初始化表.Columns.Add("项目", Type.GetType("System.String"))
        初始化表.Columns.Add("内容", Type.GetType("System.String"))

        ds初始化.Tables.Add(初始化表)
        初始化行 = New String(1) {}

        初始化行(0) = "数据库字符串"
        初始化行(1) = 数据库字符串

        ds初始化.Tables("初始化表").Rows.Add(初始化行)
        ' Overwrites any existing init.xml with this single-row table.
        ds初始化.WriteXml(根目录 & System.IO.Path.DirectorySeparatorChar & "init.xml")


    End Sub
    Public Sub 读取初始化()
        Dim ds初始化 As New DataSet("初始化")
        ' Takes the first row's 内容 without checking its 项目 value.
        ds初始化.ReadXml(根目录 & System.IO.Path.DirectorySeparatorChar & "init.xml")
        数据库字符串 = ds初始化.Tables("初始化表").Rows(0).Item("内容")

    End Sub

End Class

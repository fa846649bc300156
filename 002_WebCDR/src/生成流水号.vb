' Keeps a running serial number in 流水号表.xml under 根目录. 生成新dsXML reads the current value, adds one
' and rewrites the file, so 41 becomes 42. Read and write are separate file operations, and the
' file must already exist.
Imports System
Imports System.Data



Public Class 生成流水号
    Public 根目录 As String

    Sub New()

    End Sub
    Sub 生成新dsXML()

        Dim 下一个流水号 As Integer
        下一个流水号 = 读取流水号() + 1
        写入流水号(下一个流水号.ToString)

    End Sub
    Sub 写入流水号(ByVal newID As String)
        '初建一个流水号的dataset.table 并把数据写入xml  文件
        Dim ds流水号 As New DataSet("生成流水号")
        Dim 流水号行 As String()
        Dim 流水号表 As New DataTable("流水号表")
        流水号表.Columns.Add("ID", Type.GetType("System.String"))
        流水号表.Columns.Add("Name", Type.GetType("System.String"))

        ds流水号.Tables.Add(流水号表)
        流水号行 = New String(1) {}

        流水号行(0) = 0
        流水号行(1) = newID
        ds流水号.Tables("流水号表").Rows.Add(流水号行)
        ds流水号.WriteXml(根目录 & System.IO.Path.DirectorySeparatorChar & "流水号表.xml")
    End Sub
    Public Function 读取流水号() As Integer

        Dim ds流水号 As New DataSet("生成流水号")
        ds流水号.ReadXml(根目录 & System.IO.Path.DirectorySeparatorChar & "流水号表.xml")
        读取流水号 = ds流水号.Tables("流水号表").Rows(0).Item("name")


    End Function

End Class

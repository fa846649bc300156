' Keeps one running serial number in 流水号表.xml under 根目录, which must be set first: reading returns
' the Name field of the first row, writing replaces the file with a single row, and 生成新dsXML
' increments the stored value by one.
Imports System.Data
Imports System.XML
Public Class 生成流水号

    '接口内部变量
    Public 根目录 As String = Nothing


    '实现方法或是属性等
    '====================创建新实例下一行为自己加入代码===========================================
    Public Sub New()

    End Sub

    Public Sub 生成新dsXML()
        '读取流水
        Dim LSH As Integer = 读取流水号() + 1

        写入流水号(LSH.ToString)
    End Sub

    Public Sub 写入流水号(ByVal newID As String)
        Dim mydataset As New DataSet("生成流水号")

        Dim mydatatable As New DataTable("流水号表")
        '加入字段
        mydatatable.Columns.Add("ID", Type.GetType("System.String"))
        mydatatable.Columns.Add("Name", Type.GetType("System.String"))

        '加入表至数据集
        mydataset.Tables.Add(mydatatable)
        '加入默认记录作为开始，反正没人删记录的

        Dim strArray(1) As String
        strArray(0) = 0
        strArray(1) = newID

        mydataset.Tables("流水号表").Rows.Add(strArray)

        mydataset.WriteXml(根目录 & System.IO.Path.DirectorySeparatorChar & "流水号表.xml")

    End Sub

    Public Function 读取流水号() As Integer
        Dim mydataset As New DataSet("生成流水号")

        mydataset.ReadXml(根目录 & System.IO.Path.DirectorySeparatorChar & "流水号表.xml")

        ' The Name text is converted to Integer here, so a missing file or a non-numeric value
        ' fails instead of returning a number.
        Return mydataset.Tables("流水号表").Rows(0)("name")
    End Function
End Class

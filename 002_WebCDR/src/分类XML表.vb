' Keeps a category tree in a DataSet backed by an XML file at 路径, one row per category path. A
' path string such as ">A>B" is split by 分解分类字符串 into up to 16 level columns plus a parent prefix
' and the last segment. 写入一条分类 appends a row only when no row matches the first 12 levels, then
' saves the file; 读出下一级分类表 returns the children whose parent equals a given string. Both reload
' ds分类 from the file first, so the file, not memory, holds the current state.
Imports System
Imports System.Data
Imports System.IO


Public Class 分类XML表
    Public 路径 As String
    Public ds分类 As New DataSet
    Public Structure 分类表


        Dim 第1级目录 As String
        Dim 第2级目录 As String
        Dim 第3级目录 As String
        Dim 第4级目录 As String
        Dim 第5级目录 As String
        Dim 第6级目录 As String
        Dim 第7级目录 As String
        Dim 第8级目录 As String
        Dim 第9级目录 As String
        Dim 第10级目录 As String
        Dim 第11级目录 As String
        Dim 第12级目录 As String
        Dim 第13级目录 As String
        Dim 第14级目录 As String
        Dim 第15级目录 As String
        Dim 第16级目录 As String
        Dim 父目录 As String
        Dim 当前目录 As String
    End Structure


    ''' <summary>
    ''' Ends with 路径 equal to 所在路径 either way, because the existence check assigns it; a missing
    ''' file leaves an empty table with the full column schema ready for the first write.
    ''' </summary>
    Public Sub New(ByVal 所在路径 As String)
        路径 = "c:\"
        If 检测分类表是否存在(所在路径) = True Then
            ds分类.ReadXml(所在路径)
        Else
            生成分类表结构()
        End If
    End Sub
    ''' <summary>
    ''' Also records the path in 路径 as a side effect, which the constructor depends on.
    ''' </summary>
    Private Function 检测分类表是否存在(ByVal 所在路径 As String) As Boolean
        Dim 分类表文件信息 As FileInfo
        路径 = 所在路径
        分类表文件信息 = New FileInfo(所在路径)
        Return 分类表文件信息.Exists
    End Function
    ''' <summary>
    ''' Doubles single quotes so a value can sit inside a quoted DataTable.Select literal, e.g. O'K
    ''' becomes O''K; Nothing is returned unchanged.
    ''' </summary>
    Private Function 转义(ByVal 值 As String) As String
        If 值 Is Nothing Then Return 值
        Return 值.Replace("'", "''")
    End Function
    Private Sub 生成分类表结构()
        ds分类.Tables.Add("分类XML表")
        ds分类.Tables("分类XML表").Columns.Add("第1级目录")
        ds分类.Tables("分类XML表").Columns.Add("第2级目录")
        ds分类.Tables("分类XML表").Columns.Add("第3级目录")
        ds分类.Tables("分类XML表").Columns.Add("第4级目录")
        ds分类.Tables("分类XML表").Columns.Add("第5级目录")
        ds分类.Tables("分类XML表").Columns.Add("第6级目录")
        ds分类.Tables("分类XML表").Columns.Add("第7级目录")
        ds分类.Tables("分类XML表").Columns.Add("第8级目录")
        ds分类.Tables("分类XML表").Columns.Add("第9级目录")
        ds分类.Tables("分类XML表").Columns.Add("第10级目录")
        ds分类.Tables("分类XML表").Columns.Add("第11级目录")
        ds分类.Tables("分类XML表").Columns.Add("第12级目录")
        ds分类.Tables("分类XML表").Columns.Add("第13级目录")
        ds分类.Tables("分类XML表").Columns.Add("第14级目录")
        ds分类.Tables("分类XML表").Columns.Add("第15级目录")
        ds分类.Tables("分类XML表").Columns.Add("第16级目录")
        ds分类.Tables("分类XML表").Columns.Add("父目录")
        ds分类.Tables("分类XML表").Columns.Add("当前目录")
    End Sub
    ''' <summary>
    ''' Returns Nothing when the parent string has no children, so callers must check before using
    ''' the result.
    ''' </summary>
    Public Function 读出下一级分类表(ByVal 分类串 As String) As DataSet
        Dim 下一级目录 As String
        Dim 下级分类ds As DataSet
        Dim idx As Int16
        Dim 行数 As Int16
        Dim 分类行 As DataRow()
        Dim 写入行 As String()

        If 检测分类表是否存在(路径) = True Then
            ' ReadXml merges into existing tables, so the Clear keeps rows already in memory from
            ' being duplicated on reload.
            ds分类.Clear()
            ds分类.ReadXml(路径)

        End If
        分类行 = ds分类.Tables("分类XML表").Select("父目录='" & 转义(分类串) & "'")

        If 分类行.Length = 0 Then Return Nothing
        行数 = 分类行.Length
        下一级目录 = 分类行(0).Item("当前目录")
        下级分类ds = New DataSet

        下级分类ds.Tables.Add("下级分类表")
        With 下级分类ds
            .Tables("下级分类表").Columns.Add("ID")
            .Tables("下级分类表").Columns.Add("下一级分类")

            写入行 = New String() {"", ""}
            ' Each child gets its 0-based position as ID, e.g. parent ">A" with children B and C
            ' yields rows (0,B) and (1,C).
            For idx = 0 To 行数 - 1
                写入行(0) = CStr(idx)
                写入行(1) = 分类行(idx).Item("当前目录")
                .Tables("下级分类表").Rows.Add(写入行)
            Next
        End With
        Return 下级分类ds

    End Function
    Public Sub 写入一条分类(ByVal 分类串 As String)
        Dim row() As DataRow
        Dim idx As Int16
        Dim dt分类表 As DataTable

        Dim 写入行 As String()

        Dim 分类 As 分类表

        分类 = 分解分类字符串(分类串)

        If 检测分类表是否存在(路径) = True Then
            ds分类.Clear()
            ds分类.ReadXml(路径)
        End If
        With 分类
            dt分类表 = ds分类.Tables("分类XML表")
            ' Only levels 1 to 12 are compared; two paths differing only in levels 13 to 16 count
            ' as the same and the second is not added. Unused levels hold "" from the split, so a
            ' short path only matches rows whose deeper levels are also empty.
            row = dt分类表.Select("第1级目录 ='" & 转义(.第1级目录) & "' and 第2级目录 ='" & 转义(.第2级目录) & "' and 第3级目录 ='" & 转义(.第3级目录) & "' and 第4级目录 ='" & 转义(.第4级目录) & "' and  第5级目录 ='" & 转义(.第5级目录) & "' and 第6级目录 ='" & 转义(.第6级目录) & "' and 第7级目录 ='" & 转义(.第7级目录) & "' and 第8级目录 ='" & 转义(.第8级目录) & "' and  第9级目录 ='" & 转义(.第9级目录) & "' and 第10级目录 ='" & 转义(.第10级目录) & "' and 第11级目录 ='" & 转义(.第11级目录) & "' and 第12级目录 ='" & 转义(.第12级目录) & "' ")
            idx = row.Length

            If idx = 0 Then
                写入行 = New String() {.第1级目录, .第2级目录, .第3级目录, .第4级目录, .第5级目录, .第6级目录, .第7级目录, .第8级目录, .第9级目录, .第10级目录, .第11级目录, .第12级目录, .第13级目录, .第14级目录, .第15级目录, .第16级目录, .父目录, .当前目录}
                ds分类.Tables("分类XML表").Rows.Add(写入行)
                ' The whole DataSet is rewritten to the file, and only when a row was actually
                ' added.
                ds分类.WriteXml(路径)
            Else
            End If


        End With
    End Sub
    Public Function 分解分类字符串(ByVal 分类串 As String) As 分类表
        Dim 第几个目录 As Int16
        Dim idx As Int16
        Dim 分类 As 分类表
        Dim 字符 As String
        Dim 分类目录() As String
        Dim tmp_parent As String
        Dim tmp_current As String
        Dim 最后分隔符位置 As Int16

        分类目录 = New String() {"", "", "", "", "", "", "", "", "", "", "", "", "", "", "", ""}
        第几个目录 = 0
        ' Starting at index 1 skips the first character, which is expected to be the leading ">";
        ' otherwise that character is lost from level 1. More than 15 further ">" separators run
        ' past the 16-slot array.
        For idx = 1 To 分类串.Length - 1
            字符 = 分类串.Substring(idx, 1)
            If 字符 = ">" Then
                第几个目录 += 1
            Else
                分类目录(第几个目录) = 分类目录(第几个目录) & 分类串.Substring(idx, 1)
            End If
        Next
        最后分隔符位置 = 分类串.LastIndexOf(">")

        With 分类
            ' The string must contain a ">"; LastIndexOf returns -1 otherwise and Substring
            ' rejects the negative length.
            tmp_parent = 分类串.Substring(0, 最后分隔符位置)

            Dim 长 As Int16
            长 = 分类串.Length
            If 长 - 最后分隔符位置 > 0 Then
                ' Trace for ">A>B": the last ">" is at 2 and the length is 4, so the parent is
                ' ">A" and the current segment is Substring(3, 1) = "B"; a trailing ">" gives an
                ' empty current segment.
                tmp_current = 分类串.Substring(最后分隔符位置 + 1, 长 - 最后分隔符位置 - 1)
            End If


            .父目录 = tmp_parent
            .当前目录 = tmp_current

            .第1级目录 = 分类目录(0)
            .第2级目录 = 分类目录(1)
            .第3级目录 = 分类目录(2)
            .第4级目录 = 分类目录(3)
            .第5级目录 = 分类目录(4)
            .第6级目录 = 分类目录(5)
            .第7级目录 = 分类目录(6)
            .第8级目录 = 分类目录(7)
            .第9级目录 = 分类目录(8)
            .第10级目录 = 分类目录(9)
            .第11级目录 = 分类目录(10)
            .第12级目录 = 分类目录(11)
            .第13级目录 = 分类目录(12)
            .第14级目录 = 分类目录(13)
            .第15级目录 = 分类目录(14)
            .第16级目录 = 分类目录(15)

        End With
        分解分类字符串 = 分类
    End Function

End Class

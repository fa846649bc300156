''' <summary>
''' Keeps a category tree in a DataSet saved as an XML file, one row per category. A category string
''' such as "&gt;A&gt;B" is split by 分解分类字符串 into up to sixteen level fields, a parent (the text
''' before the last '&gt;') and a current name (the text after it). 写入一条分类 adds the row unless one
''' with the same sixteen levels already exists, and 保存 writes the set back to 路径. 读出下一级分类表 reloads
''' the file and lists the current names of rows whose parent equals the given string. The
''' constructor sets 路径 and then loads the file or builds the empty schema.
''' </summary>
Public Class 分类XML表
    Structure 分类表
        Dim 第1级目录, 第2级目录, 第3级目录, 第4级目录, 第5级目录, 第6级目录, 第7级目录, 第8级目录, 第9级目录, 第10级目录 As String
        Dim 第11级目录, 第12级目录, 第13级目录, 第14级目录, 第15级目录, 第16级目录, 父目录, 当前目录 As String
    End Structure
    ''' <summary>
    ''' The constructor overwrites this through 检测分类表是否存在, and later reloads and saves use whichever
    ''' path was stored last.
    ''' </summary>
    Public 路径 As String = "c:\"
    Public ds分类 As New DataSet
    Public Sub New(ByVal 所在路径 As String)
        If 检测分类表是否存在(所在路径) = True Then
            ds分类.ReadXml(所在路径)
        Else
            生成分类表结构()
        End If
    End Sub
    ''' <summary>
    ''' Besides testing for the file, this stores the path in 路径, which is what makes the
    ''' constructor's argument the file used by 读出下一级分类表 and 保存.
    ''' </summary>
    Private Function 检测分类表是否存在(ByVal 所在路径 As String) As Boolean
        路径 = 所在路径
        Dim 分类表文件 As New System.IO.FileInfo(所在路径)
        Return 分类表文件.Exists

    End Function
    ''' <summary>
    ''' Column order matters: 写入一条分类 adds rows from an array by position, with levels 1 to 16, then
    ''' parent, then current name.
    ''' </summary>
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
    ''' Rereading the file drops rows added by 写入一条分类 since the last 保存. With saved categories
    ''' "&gt;A&gt;B" and "&gt;A&gt;C", passing "&gt;A" returns rows (0, B) and (1, C).
    ''' </summary>
    Public Function 读出下一级分类表(ByVal 分类串 As String) As DataSet
        Dim 父目录 As String
        If 检测分类表是否存在(路径) = True Then
            ds分类.Clear()
            ds分类.ReadXml(路径)
        End If

        Dim dr As DataRow()
        ' Doubling single quotes keeps a quote in the name from ending the filter's string literal
        ' early.
        dr = ds分类.Tables("分类XML表").Select("父目录='" & Replace(分类串, "'", "''") & "'")
        Dim count As Int16 = dr.Length
        ' A category with no next level gives an empty table.
        If count > 0 Then 父目录 = CStr(dr(0)("当前目录"))
        Dim ds As New DataSet
        ds.Tables.Add("下级分类表")
        ds.Tables("下级分类表").Columns.Add("ID")
        ds.Tables("下级分类表").Columns.Add("下一级分类")
        Dim n As Int16
        Dim strtemp() As String = {"", ""}
        ' With no matching rows the loop does not run, and the result is an empty two-column
        ' table.
        For n = 0 To count - 1
            strtemp(0) = CStr(n)
            strtemp(1) = CStr(dr(n)("当前目录"))
            ds.Tables("下级分类表").Rows.Add(strtemp)
        Next
        Return ds

    End Function
    Public Sub 写入一条分类(ByVal 分类串 As String)
        Dim 分类 As 分类表 = 分解分类字符串(分类串)
        Dim dr As DataRow()

        ' All sixteen levels are compared.
        dr = ds分类.Tables("分类XML表").Select("第1级目录 ='" & Replace(分类.第1级目录, "'", "''") & "' " _
            & "and 第2级目录 ='" & Replace(分类.第2级目录, "'", "''") & "' " _
            & "and 第3级目录 ='" & Replace(分类.第3级目录, "'", "''") & "' " _
            & "and 第4级目录 ='" & Replace(分类.第4级目录, "'", "''") & "' " _
            & "and  第5级目录 ='" & Replace(分类.第5级目录, "'", "''") & "' " _
            & "and 第6级目录 ='" & Replace(分类.第6级目录, "'", "''") & "' " _
            & "and 第7级目录 ='" & Replace(分类.第7级目录, "'", "''") & "' " _
            & "and 第8级目录 ='" & Replace(分类.第8级目录, "'", "''") & "' " _
            & "and  第9级目录 ='" & Replace(分类.第9级目录, "'", "''") & "' " _
            & "and 第10级目录 ='" & Replace(分类.第10级目录, "'", "''") & "' " _
            & "and 第11级目录 ='" & Replace(分类.第11级目录, "'", "''") & "' " _
            & "and 第12级目录 ='" & Replace(分类.第12级目录, "'", "''") & "' " _
            & "and 第13级目录 ='" & Replace(分类.第13级目录, "'", "''") & "' " _
            & "and 第14级目录 ='" & Replace(分类.第14级目录, "'", "''") & "' " _
            & "and 第15级目录 ='" & Replace(分类.第15级目录, "'", "''") & "' " _
            & "and 第16级目录 ='" & Replace(分类.第16级目录, "'", "''") & "' ")

        Dim count As Int16 = dr.Length
        If count = 0 Then
            ' The upper bound 17 gives eighteen slots, one for each column in the order the schema
            ' built them.
            Dim sz(17) As String
            sz(0) = 分类.第1级目录
            sz(1) = 分类.第2级目录
            sz(2) = 分类.第3级目录
            sz(3) = 分类.第4级目录
            sz(4) = 分类.第5级目录
            sz(5) = 分类.第6级目录
            sz(6) = 分类.第7级目录
            sz(7) = 分类.第8级目录
            sz(8) = 分类.第9级目录
            sz(9) = 分类.第10级目录
            sz(10) = 分类.第11级目录
            sz(11) = 分类.第12级目录
            sz(12) = 分类.第13级目录
            sz(13) = 分类.第14级目录
            sz(14) = 分类.第15级目录
            sz(15) = 分类.第16级目录
            sz(16) = 分类.父目录
            sz(17) = 分类.当前目录
            ds分类.Tables("分类XML表").Rows.Add(sz)
        Else
            ' A duplicate is only reported on the debug output, and the table stays unchanged.
            Debug.WriteLine("有重复分类")
        End If

    End Sub

    Public Sub 保存()
        ds分类.WriteXml(路径)
    End Sub

    Public Function 分解分类字符串(ByVal 分类串 As String) As 分类表
        '先分割    。\赋值
        Dim n, k As Int16
        ' Every slot starts empty, so levels a shorter string never reaches are stored as "" and
        ' compare equal in the duplicate filter.
        Dim sz(15) As String
        Dim n1, p As Int16
        Dim c1 As String

        sz(0) = ""
        sz(1) = ""
        sz(2) = ""
        sz(3) = ""
        sz(4) = ""
        sz(5) = ""
        sz(6) = ""
        sz(7) = ""
        sz(8) = ""
        sz(9) = ""
        sz(10) = ""
        sz(11) = ""
        sz(12) = ""
        sz(13) = ""
        sz(14) = ""
        sz(15) = ""

        k = 0
        ' The loop starts at index 1, so the first character is taken as the leading separator and
        ' never stored. Levels past the sixteenth are not stored.
        For n = 1 To 分类串.Length - 1
            c1 = 分类串.Substring(n, 1)
            If c1 = ">" Then
                ' Each '>' moves on to the next level, and the characters that follow are added to
                ' that slot.
                k = k + 1
            ElseIf k <= 15 Then
                sz(k) = sz(k) & 分类串.Substring(n, 1)
            End If

        Next
        ' Trace for ">A>B": the loop puts A in sz(0), moves k to 1 at the second '>', and puts B
        ' in sz(1). The last '>' is at index 2, so the parent is ">A" and the current name is "B".
        n1 = 分类串.LastIndexOf(">")
        p = 分类串.Length
        Dim 分类结构 As New 分类表
        分类结构.父目录 = 分类串.Substring(0, n1)
        ' A string ending in '>' gives an empty current name, because p - n1 - 1 is 0.
        If p - n1 > 0 Then 分类结构.当前目录 = 分类串.Substring(n1 + 1, p - n1 - 1)
        分类结构.第1级目录 = sz(0)
        分类结构.第2级目录 = sz(1)
        分类结构.第3级目录 = sz(2)
        分类结构.第4级目录 = sz(3)
        分类结构.第5级目录 = sz(4)
        分类结构.第6级目录 = sz(5)
        分类结构.第7级目录 = sz(6)
        分类结构.第8级目录 = sz(7)
        分类结构.第9级目录 = sz(8)
        分类结构.第10级目录 = sz(9)
        分类结构.第11级目录 = sz(10)
        分类结构.第12级目录 = sz(11)
        分类结构.第13级目录 = sz(12)
        分类结构.第14级目录 = sz(13)
        分类结构.第15级目录 = sz(14)
        分类结构.第16级目录 = sz(15)
        Return 分类结构
    End Function

End Class

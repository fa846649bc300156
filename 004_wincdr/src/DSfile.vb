''' <summary>
''' The resource files: table file, one row for each file indexed from the resource folders or
''' uploaded, as the database table [file] holds them. Shared by wincdr and the web site.
''' </summary>
Public Class DSfile
    Inherits DataSet

    ''' <summary>
    ''' The table is created with the DataSet and added to Tables in New, so Tables("file") returns
    ''' this same object.
    ''' </summary>
    Public ReadOnly file As New fileDataTable

    Public Sub New()
        Tables.Add(file)
    End Sub

    Public Class fileDataTable
        Inherits DataTable

        Public Sub New()
            MyBase.New("file")
            Columns.Add("id", GetType(String))
            Columns.Add("filename", GetType(String))
            Columns.Add("filedir", GetType(String))
            Columns.Add("size1", GetType(Double))
            Columns.Add("about", GetType(String))
            Columns.Add("type", GetType(String))
            Columns.Add("fun", GetType(String))
            ' Setting the key makes id non-null and unique, so adding a second row with the same
            ' id throws ConstraintException. An adapter Fill then merges incoming rows with
            ' existing ones by id instead of appending them.
            PrimaryKey = New DataColumn() {Columns("id")}
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' The cast holds because NewRowFromBuilder and GetRowType make every row of this table a
        ''' fileRow.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As fileRow
            Get
                Return CType(Rows(index), fileRow)
            End Get
        End Property

        ''' <summary>
        ''' ItemArray assigns values by position, so the argument order must match the column order:
        ''' id, filename, filedir, size1, about, type, fun. Rows.Add throws if id is already
        ''' present.
        ''' </summary>
        Public Function AddfileRow(ByVal id As String, ByVal filename As String, ByVal filedir As String, ByVal size1 As Double, ByVal about As String, ByVal type As String, ByVal fun As String) As fileRow
            Dim row As fileRow = CType(NewRow(), fileRow)
            row.ItemArray = New Object() {id, filename, filedir, size1, about, type, fun}
            Rows.Add(row)
            Return row
        End Function

        ''' <summary>
        ''' Adapter fills and NewRow go through this override, so every filled row can be read
        ''' through the typed properties below.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New fileRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(fileRow)
        End Function
    End Class

    Public Class fileRow
        Inherits DataRow

        Friend Sub New(ByVal builder As DataRowBuilder)
            MyBase.New(builder)
        End Sub

        ''' <summary>
        ''' Each getter converts with CStr or CDbl, and both throw on DBNull. A row read from the
        ''' database with an empty field fails on access, not on fill.
        ''' </summary>
        Public ReadOnly Property id() As String
            Get
                Return CStr(Me("id"))
            End Get
        End Property

        Public ReadOnly Property filename() As String
            Get
                Return CStr(Me("filename"))
            End Get
        End Property

        Public ReadOnly Property filedir() As String
            Get
                Return CStr(Me("filedir"))
            End Get
        End Property

        ''' <summary>
        ''' size1 is the only numeric column. findfile filters on size1 &gt; 0.
        ''' </summary>
        Public ReadOnly Property size1() As Double
            Get
                Return CDbl(Me("size1"))
            End Get
        End Property

        Public ReadOnly Property about() As String
            Get
                Return CStr(Me("about"))
            End Get
        End Property

        Public ReadOnly Property type() As String
            Get
                Return CStr(Me("type"))
            End Get
        End Property

        Public ReadOnly Property fun() As String
            Get
                Return CStr(Me("fun"))
            End Get
        End Property
    End Class
End Class

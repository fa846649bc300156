''' <summary>
''' The web address: table b, whose first row holds the shop's IP, its virtual folder and the link
''' to its main page.
''' </summary>
Public Class setURL
    Inherits DataSet

    ''' <summary>
    ''' The table is added in New, so Tables("b") and this field are the same object.
    ''' </summary>
    Public ReadOnly b As New bDataTable

    Public Sub New()
        Tables.Add(b)
    End Sub

    Public Class bDataTable
        Inherits DataTable

        Public Sub New()
            ' The column names match maindata's SELECT IP, webfile, URL, so a fill through its
            ' mapping fills these columns instead of adding new ones.
            MyBase.New("b")
            Columns.Add("IP", GetType(String))
            Columns.Add("webfile", GetType(String))
            Columns.Add("URL", GetType(String))
        End Sub

        ''' <summary>
        ''' The cast holds because NewRowFromBuilder makes every row of b a bRow.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As bRow
            Get
                Return CType(Rows(index), bRow)
            End Get
        End Property

        ''' <summary>
        ''' Overriding both NewRowFromBuilder and GetRowType makes filled and new rows bRow objects.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New bRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(bRow)
        End Function
    End Class

    Public Class bRow
        Inherits DataRow

        Friend Sub New(ByVal builder As DataRowBuilder)
            MyBase.New(builder)
        End Sub

        ''' <summary>
        ''' Each getter throws on DBNull because of CStr. Each setter writes the row, which marks it
        ''' Modified, so an adapter Update sends it through maindata's UpdateCommand with its
        ''' original values in the WHERE clause.
        ''' </summary>
        Public Property IP() As String
            Get
                Return CStr(Me("IP"))
            End Get
            Set(ByVal value As String)
                Me("IP") = value
            End Set
        End Property

        Public Property webfile() As String
            Get
                Return CStr(Me("webfile"))
            End Get
            Set(ByVal value As String)
                Me("webfile") = value
            End Set
        End Property

        Public Property URL() As String
            Get
                Return CStr(Me("URL"))
            End Get
            Set(ByVal value As String)
                Me("URL") = value
            End Set
        End Property
    End Class
End Class

''' <summary>
''' The customers: table user, as login.aspx selects it from the database table [user].
''' </summary>
Public Class DSuser
    Inherits DataSet

    ''' <summary>
    ''' The table is built together with the DataSet and registered in New, so Tables("user") and
    ''' this field are the same object.
    ''' </summary>
    Public ReadOnly user As New userDataTable

    Public Sub New()
        Tables.Add(user)
    End Sub

    Public Class userDataTable
        Inherits DataTable

        Public Sub New()
            MyBase.New("user")
            ' Column order is name, psw, sex (Boolean), userID, where, 备注, 创建日期, 权限 (all String),
            ' then 有效期至 (Date).
            For Each 列名 As String In New String() {"name", "psw"}
                Columns.Add(列名, GetType(String))
            Next
            Columns.Add("sex", GetType(Boolean))
            For Each 列名 As String In New String() {"userID", "where", "备注", "创建日期", "权限"}
                Columns.Add(列名, GetType(String))
            Next
            Columns.Add("有效期至", GetType(Date))
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' The cast always succeeds because NewRowFromBuilder makes every row of this table a
        ''' userRow.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As userRow
            Get
                Return CType(Rows(index), userRow)
            End Get
        End Property

        ''' <summary>
        ''' Together with GetRowType, this makes NewRow and adapter fills create userRow objects,
        ''' which Item and psw depend on.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New userRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(userRow)
        End Function
    End Class

    Public Class userRow
        Inherits DataRow

        Friend Sub New(ByVal builder As DataRowBuilder)
            MyBase.New(builder)
        End Sub

        Public ReadOnly Property psw() As String
            Get
                ' A row whose psw is DBNull makes CStr throw, so the column must hold a value
                ' before this is read.
                Return CStr(Me("psw"))
            End Get
        End Property
    End Class
End Class

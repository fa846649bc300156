' Stand-in for the Jet OLE DB provider (System.Data.OleDb), compiled into each VB project, where it
' wins over Mono's classes of the same names, which all throw "OleDb is not implemented". Only the
' members the program calls are here. The SQL goes unchanged to SQLite through Mono.Data.Sqlite:
' "?" placeholders are bound by position, as under OLE DB. The connection opens the file that the
' connection string's Data Source names; as under Jet on Windows, letter case in that name does not
' matter.
Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Inherits Common.DbConnection

        Private connectionText As String = ""
        Friend ReadOnly Inner As New Mono.Data.Sqlite.SqliteConnection

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public Overrides Property ConnectionString() As String
            Get
                Return connectionText
            End Get
            Set(ByVal value As String)
                connectionText = value
                Dim jet As New Common.DbConnectionStringBuilder
                jet.ConnectionString = value
                Dim sqlite As New Mono.Data.Sqlite.SqliteConnectionStringBuilder
                ' Only Data Source is taken from the string; Provider and every other keyword are
                ' dropped, whereas OleDbConnection hands them to the named provider.
                sqlite.DataSource = 找到数据库文件(CStr(jet("Data Source")))
                sqlite.FailIfMissing = True
                Inner.ConnectionString = sqlite.ConnectionString
            End Set
        End Property

        ' The file as named, or else the one in the same folder whose name differs only in case.
        Private Shared Function 找到数据库文件(ByVal 文件名 As String) As String
            Dim 目录 As String = IO.Path.GetDirectoryName(文件名)
            If IO.File.Exists(文件名) Then Return IO.Path.GetFullPath(文件名)
            If 目录 = "" Then 目录 = "."
            If IO.Directory.Exists(目录) Then
                For Each 文件 As String In IO.Directory.GetFiles(目录)
                    If String.Compare(IO.Path.GetFileName(文件), IO.Path.GetFileName(文件名), True) = 0 Then Return IO.Path.GetFullPath(文件)
                Next
            End If
            Return IO.Path.GetFullPath(文件名)
        End Function

        Public Overrides Sub Open()
            Inner.Open()
        End Sub

        Public Overrides Sub Close()
            Inner.Close()
        End Sub

        Public Overrides ReadOnly Property State() As ConnectionState
            Get
                Return Inner.State
            End Get
        End Property

        Public Overrides ReadOnly Property Database() As String
            Get
                Return Inner.Database
            End Get
        End Property

        Public Overrides ReadOnly Property DataSource() As String
            Get
                Return Inner.DataSource
            End Get
        End Property

        Public Overrides ReadOnly Property ServerVersion() As String
            Get
                Return Inner.ServerVersion
            End Get
        End Property

        Public Overrides Sub ChangeDatabase(ByVal databaseName As String)
            Throw New NotSupportedException
        End Sub

        Protected Overrides Function BeginDbTransaction(ByVal isolationLevel As IsolationLevel) As Common.DbTransaction
            ' Transactions always throw NotSupportedException in this stub;
            ' OleDbConnection.BeginTransaction starts one on the provider.
            Throw New NotSupportedException
        End Function

        Protected Overrides Function CreateDbCommand() As Common.DbCommand
            Return New OleDbCommand("", Me)
        End Function
    End Class

    Public Class OleDbCommand
        Inherits Common.DbCommand

        Private ReadOnly parameterList As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        Public Overrides Property CommandText() As String
        ''' <summary>
        ''' Never read, so it stays 0 and no timeout reaches SQLite; OleDbCommand defaults to 30
        ''' seconds.
        ''' </summary>
        Public Overrides Property CommandTimeout() As Integer
        Public Overrides Property CommandType() As CommandType = CommandType.Text
        Public Overrides Property DesignTimeVisible() As Boolean
        Public Overrides Property UpdatedRowSource() As UpdateRowSource = UpdateRowSource.None
        Public Shadows Property Connection() As OleDbConnection

        Public Shadows ReadOnly Property Parameters() As OleDbParameterCollection
            Get
                Return parameterList
            End Get
        End Property

        Protected Overrides Property DbConnection() As Common.DbConnection
            Get
                Return Connection
            End Get
            Set(ByVal value As Common.DbConnection)
                Connection = CType(value, OleDbConnection)
            End Set
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection() As Common.DbParameterCollection
            Get
                Return parameterList
            End Get
        End Property

        Protected Overrides Property DbTransaction() As Common.DbTransaction

        ' The same SQL on the SQLite connection, with the values bound to the "?" marks in order.
        Private Function 生成命令() As Mono.Data.Sqlite.SqliteCommand
            ' With no Connection set this throws NullReferenceException, where OleDbCommand throws
            ' InvalidOperationException; any DbTransaction assigned is ignored.
            Dim command As New Mono.Data.Sqlite.SqliteCommand(CommandText, Connection.Inner)
            For Each parameter As OleDbParameter In parameterList
                Dim value As Object = parameter.Value
                If value Is Nothing Then value = DBNull.Value
                ' Only each Value goes on, by position; OleDbType, Size and Direction are dropped,
                ' so values are not converted to the declared type and output parameters are never
                ' filled, unlike OleDbCommand.
                command.Parameters.Add(New Mono.Data.Sqlite.SqliteParameter With {.Value = value})
            Next
            Return command
        End Function

        Public Overrides Function ExecuteNonQuery() As Integer
            Return 生成命令().ExecuteNonQuery()
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Return 生成命令().ExecuteScalar()
        End Function

        Protected Overrides Function ExecuteDbDataReader(ByVal behavior As CommandBehavior) As Common.DbDataReader
            Return 生成命令().ExecuteReader(behavior)
        End Function

        ''' <summary>
        ''' Cancel and Prepare do nothing here, while OleDbCommand asks the provider to cancel the
        ''' running command or to prepare the statement.
        ''' </summary>
        Public Overrides Sub Cancel()
        End Sub

        Public Overrides Sub Prepare()
        End Sub

        Protected Overrides Function CreateDbParameter() As Common.DbParameter
            Return New OleDbParameter
        End Function
    End Class

    Public Class OleDbParameter
        Inherits Common.DbParameter

        Public Sub New()
        End Sub

        Public Sub New(ByVal name As String, ByVal value As Object)
            ParameterName = name
            Me.Value = value
        End Sub

        Public Sub New(ByVal name As String, ByVal dataType As OleDbType, ByVal size As Integer)
            ParameterName = name
            OleDbType = dataType
            Me.Size = size
        End Sub

        Public Sub New(ByVal name As String, ByVal dataType As OleDbType, ByVal size As Integer, ByVal srcColumn As String)
            Me.New(name, dataType, size)
            SourceColumn = srcColumn
        End Sub

        Public Sub New(ByVal parameterName As String, ByVal dbType As OleDbType, ByVal size As Integer, ByVal direction As ParameterDirection, ByVal isNullable As Boolean, ByVal precision As Byte, ByVal scale As Byte, ByVal srcColumn As String, ByVal srcVersion As DataRowVersion, ByVal value As Object)
            Me.New(parameterName, dbType, size, srcColumn)
            Me.Direction = direction
            Me.IsNullable = isNullable
            SourceVersion = srcVersion
            Me.Value = value
        End Sub

        ''' <summary>
        ''' OleDbType and DbType are independent here, and DbType starts as Object; in
        ''' OleDbParameter, setting one updates the other, and the default VarWChar goes with
        ''' DbType.String.
        ''' </summary>
        Public Property OleDbType() As OleDbType = OleDbType.VarWChar
        Public Overrides Property DbType() As DbType = DbType.Object
        Public Overrides Property Direction() As ParameterDirection = ParameterDirection.Input
        Public Overrides Property IsNullable() As Boolean
        Public Overrides Property ParameterName() As String = ""
        Public Overrides Property Size() As Integer
        Public Overrides Property SourceColumn() As String = ""
        Public Overrides Property SourceColumnNullMapping() As Boolean
        Public Overrides Property SourceVersion() As DataRowVersion = DataRowVersion.Current
        Public Overrides Property Value() As Object

        Public Overrides Sub ResetDbType()
            DbType = DbType.Object
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Inherits Common.DbParameterCollection

        Private ReadOnly items As New List(Of OleDbParameter)

        ''' <summary>
        ''' No checks here: Nothing is stored as is, and a parameter already in another collection
        ''' is shared; OleDbParameterCollection throws ArgumentNullException or ArgumentException in
        ''' those cases.
        ''' </summary>
        Public Overloads Function Add(ByVal value As OleDbParameter) As OleDbParameter
            items.Add(value)
            Return value
        End Function

        Public Overloads Function Add(ByVal parameterName As String, ByVal oleDbType As OleDbType, ByVal size As Integer) As OleDbParameter
            Return Add(New OleDbParameter(parameterName, oleDbType, size))
        End Function

        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As OleDbParameter
            Return Add(New OleDbParameter(parameterName, value))
        End Function

        Public Overloads Overrides Function Add(ByVal value As Object) As Integer
            items.Add(CType(value, OleDbParameter))
            Return items.Count - 1
        End Function

        Public Overrides Sub AddRange(ByVal values As Array)
            For Each value As Object In values
                Add(value)
            Next
        End Sub

        Public Overrides Sub Clear()
            items.Clear()
        End Sub

        Public Overrides ReadOnly Property Count() As Integer
            Get
                Return items.Count
            End Get
        End Property

        Public Overrides ReadOnly Property SyncRoot() As Object
            Get
                Return items
            End Get
        End Property

        Public Overloads Overrides Function Contains(ByVal value As Object) As Boolean
            Return items.Contains(TryCast(value, OleDbParameter))
        End Function

        Public Overloads Overrides Function Contains(ByVal value As String) As Boolean
            Return IndexOf(value) >= 0
        End Function

        Public Overrides Sub CopyTo(ByVal array As Array, ByVal index As Integer)
            CType(items, ICollection).CopyTo(array, index)
        End Sub

        Public Overrides Function GetEnumerator() As IEnumerator
            Return items.GetEnumerator()
        End Function

        Public Overloads Overrides Function IndexOf(ByVal value As Object) As Integer
            Return items.IndexOf(TryCast(value, OleDbParameter))
        End Function

        Public Overloads Overrides Function IndexOf(ByVal parameterName As String) As Integer
            Return items.FindIndex(Function(p) p.ParameterName = parameterName)
        End Function

        Public Overrides Sub Insert(ByVal index As Integer, ByVal value As Object)
            items.Insert(index, CType(value, OleDbParameter))
        End Sub

        Public Overrides Sub Remove(ByVal value As Object)
            items.Remove(CType(value, OleDbParameter))
        End Sub

        Public Overloads Overrides Sub RemoveAt(ByVal index As Integer)
            items.RemoveAt(index)
        End Sub

        Public Overloads Overrides Sub RemoveAt(ByVal parameterName As String)
            items.RemoveAt(IndexOf(parameterName))
        End Sub

        Protected Overloads Overrides Function GetParameter(ByVal index As Integer) As Common.DbParameter
            Return items(index)
        End Function

        Protected Overloads Overrides Function GetParameter(ByVal parameterName As String) As Common.DbParameter
            Return items(IndexOf(parameterName))
        End Function

        Protected Overloads Overrides Sub SetParameter(ByVal index As Integer, ByVal value As Common.DbParameter)
            items(index) = CType(value, OleDbParameter)
        End Sub

        Protected Overloads Overrides Sub SetParameter(ByVal parameterName As String, ByVal value As Common.DbParameter)
            items(IndexOf(parameterName)) = CType(value, OleDbParameter)
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Inherits Common.DbDataAdapter

        ''' <summary>
        ''' Only RowUpdating is raised, with a plain EventHandler signature; this stub has no
        ''' RowUpdated event, which OleDbDataAdapter raises after each row is sent.
        ''' </summary>
        Public Event RowUpdating As EventHandler(Of Common.RowUpdatingEventArgs)

        Public Sub New()
        End Sub

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnectionString As String)
            SelectCommand = New OleDbCommand(selectCommandText, New OleDbConnection(selectConnectionString))
        End Sub

        Public Shadows Property SelectCommand() As OleDbCommand
            Get
                Return CType(MyBase.SelectCommand, OleDbCommand)
            End Get
            Set(ByVal value As OleDbCommand)
                MyBase.SelectCommand = value
            End Set
        End Property

        Public Shadows Property InsertCommand() As OleDbCommand
            Get
                Return CType(MyBase.InsertCommand, OleDbCommand)
            End Get
            Set(ByVal value As OleDbCommand)
                MyBase.InsertCommand = value
            End Set
        End Property

        Public Shadows Property UpdateCommand() As OleDbCommand
            Get
                Return CType(MyBase.UpdateCommand, OleDbCommand)
            End Get
            Set(ByVal value As OleDbCommand)
                MyBase.UpdateCommand = value
            End Set
        End Property

        Public Shadows Property DeleteCommand() As OleDbCommand
            Get
                Return CType(MyBase.DeleteCommand, OleDbCommand)
            End Get
            Set(ByVal value As OleDbCommand)
                MyBase.DeleteCommand = value
            End Set
        End Property

        Protected Overrides Sub OnRowUpdating(ByVal value As Common.RowUpdatingEventArgs)
            RaiseEvent RowUpdating(Me, value)
        End Sub
    End Class

    ' Builds the missing insert, update and delete commands of its adapter when a row is saved.
    Public Class OleDbCommandBuilder
        Inherits Common.DbCommandBuilder

        Public Sub New(ByVal adapter As OleDbDataAdapter)
            QuotePrefix = "["
            QuoteSuffix = "]"
            DataAdapter = adapter
        End Sub

        Protected Overrides Sub SetRowUpdatingHandler(ByVal adapter As Common.DbDataAdapter)
            If adapter Is DataAdapter Then
                RemoveHandler CType(adapter, OleDbDataAdapter).RowUpdating, AddressOf 行更新中
            Else
                AddHandler CType(adapter, OleDbDataAdapter).RowUpdating, AddressOf 行更新中
            End If
        End Sub

        Private Sub 行更新中(ByVal sender As Object, ByVal e As Common.RowUpdatingEventArgs)
            RowUpdatingHandler(e)
        End Sub

        ''' <summary>
        ''' Empty here, so generated parameters keep their defaults; OleDbCommandBuilder sets each
        ''' one's OleDbType, and precision and scale where the column has them, from the schema.
        ''' </summary>
        Protected Overrides Sub ApplyParameterInfo(ByVal parameter As Common.DbParameter, ByVal row As DataRow, ByVal statementType As StatementType, ByVal whereClause As Boolean)
        End Sub

        Protected Overloads Overrides Function GetParameterName(ByVal parameterOrdinal As Integer) As String
            Return "p" & parameterOrdinal
        End Function

        Protected Overloads Overrides Function GetParameterName(ByVal parameterName As String) As String
            Return parameterName
        End Function

        Protected Overrides Function GetParameterPlaceholder(ByVal parameterOrdinal As Integer) As String
            Return "?"
        End Function
    End Class

End Namespace

''' <summary>
''' The database connection and the adapter over table b that webURLset reads and writes.
''' </summary>
Public Class maindata
    Inherits System.ComponentModel.Component

    ''' <summary>
    ''' Every maindata has its own connection object, which is not opened here. The adapters that
    ''' use it open and close it around each Fill or Update.
    ''' </summary>
    Public OleDbConnection1 As New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=c:\dbCDR1.04.mdb")
    Public OleDbseturl As New System.Data.OleDb.OleDbDataAdapter

    Public Sub New()
        OleDbseturl.SelectCommand = New System.Data.OleDb.OleDbCommand("SELECT IP, webfile, URL FROM b", OleDbConnection1)
        ' The WHERE clause matches the row's original values. If the stored row has changed, or an
        ' original value is null, no row is affected and Update throws DBConcurrencyException.
        OleDbseturl.UpdateCommand = New System.Data.OleDb.OleDbCommand("UPDATE b SET IP = ?, webfile = ?, URL = ? WHERE (IP = ?) AND (webfile = ?) AND (URL = ?)", OleDbConnection1)
        ' The current-value parameters come first and the Original_ ones after them. This must
        ' follow the order of the ? marks.
        For Each 列名 As String In New String() {"IP", "webfile", "URL"}
            OleDbseturl.UpdateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter(列名, System.Data.OleDb.OleDbType.VarWChar, 50, 列名))
        Next
        For Each 列名 As String In New String() {"IP", "webfile", "URL"}
            OleDbseturl.UpdateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_" & 列名, System.Data.OleDb.OleDbType.VarWChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), 列名, DataRowVersion.Original, Nothing))
        Next
        ' This mapping makes Fill on a DataSet load into its table b, such as setURL's, instead of
        ' a new table named "Table".
        OleDbseturl.TableMappings.Add("Table", "b")
    End Sub
End Class

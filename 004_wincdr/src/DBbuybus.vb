''' <summary>
''' The orders: table buybus, the cart rows of each order (the columns of file, with the order
''' number, the customer and the disc type), as the web site's order page stores them.
''' </summary>
Public Class DBbuybus
    Inherits DataSet

    Public ReadOnly buybus As New DataTable("buybus")

    Public Sub New()
        For Each 列名 As String In New String() {"orderID", "userID", "CDorData", "id", "filename", "filedir", "about", "type", "fun"}
            buybus.Columns.Add(列名, GetType(String))
        Next
        buybus.Columns.Add("size1", GetType(Double))
        Tables.Add(buybus)
    End Sub
End Class

Option Strict On
Option Explicit On

''' <summary>Typed DataSet of the Orders table: OrderID (autonumber, the key), OrderDate and Freight.</summary>
Public Class DsOrders
    Inherits DataSet

    Public Sub New()
        MyBase.New()
        Dim table As DataTable = Me.Tables.Add("Orders")
        Dim orderID As DataColumn = table.Columns.Add("OrderID", GetType(Integer))
        orderID.AutoIncrement = True
        table.Columns.Add("OrderDate", GetType(Date))
        table.Columns.Add("Freight", GetType(Decimal))
        table.PrimaryKey = New DataColumn() {orderID}
        Me.DataSetName = "DsOrders"
    End Sub

End Class

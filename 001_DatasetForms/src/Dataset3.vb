''' <summary>
''' Typed DataSet that Form2's Typed button fills: Orders keyed by OrderID, and Order Details keyed
''' by OrderID and ProductID, whose OrderID must be in Orders (constraint OrdersOrder_x0020_Details).
''' </summary>
Public Class Dataset3
    Inherits DataSet

    Public Sub New()
        MyBase.New()
        Dim orders As DataTable = Tables.Add("Orders")
        Dim details As DataTable = Tables.Add("Order Details")
        orders.PrimaryKey = New DataColumn() {orders.Columns.Add("OrderID", GetType(Integer))}
        details.PrimaryKey = New DataColumn() {details.Columns.Add("OrderID", GetType(Integer)), details.Columns.Add("ProductID", GetType(Integer))}
        details.Constraints.Add(New ForeignKeyConstraint("OrdersOrder_x0020_Details", orders.Columns("OrderID"), details.Columns("OrderID")))
    End Sub
End Class

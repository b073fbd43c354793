''' <summary>
''' The typed dataset that Form5's Dataset11 holds: a Customers table keyed on CustomerID, with the
''' two columns that Form5's adapter fills.
''' </summary>
Public Class Dataset1
    Inherits DataSet

    Public Sub New()
        MyBase.New()
        Dim customers As New DataTable("Customers")
        customers.Columns.Add("CustomerID", GetType(String)).MaxLength = 5
        customers.Columns.Add("CompanyName", GetType(String)).MaxLength = 40
        customers.PrimaryKey = New DataColumn() {customers.Columns("CustomerID")}
        Me.Tables.Add(customers)
    End Sub

End Class

Option Strict On
Option Explicit On
Imports System.Data.OleDb

Public Class DataForm3

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ' The sub grid follows the relation from the main grid's current order to its lines.
    Private Sub btnLoad_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLoad.Click
        Dim objDataSet As New DataSet
        Dim da As New OleDbDataAdapter("SELECT OrderID, CustomerID, OrderDate, Freight FROM Orders", DataForm1.NorthwindConnection)

        Try
            da.Fill(objDataSet, "Orders")
            da.SelectCommand.CommandText = "SELECT OrderID, ProductID, UnitPrice, Quantity, Discount FROM [Order Details]"
            da.Fill(objDataSet, "Order Details")
            objDataSet.Relations.Add("OrdersOrder_Details", objDataSet.Tables("Orders").Columns("OrderID"), objDataSet.Tables("Order Details").Columns("OrderID"))
            grdOrders.SetDataBinding(objDataSet, "Orders")
            grdOrder_Details.SetDataBinding(objDataSet, "Orders.OrdersOrder_Details")
        Catch ex As System.Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class

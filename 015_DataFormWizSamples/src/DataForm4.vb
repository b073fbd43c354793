Option Strict On
Option Explicit On
Imports System.Data.OleDb

Public Class DataForm4

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ' The sub grid shows the total of the main grid's current order, summed over its lines.
    Private Sub btnLoad_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLoad.Click
        Dim objDataSet As New DataSet
        Dim da As New OleDbDataAdapter("SELECT OrderID, CustomerID, OrderDate, Freight FROM Orders", DataForm1.NorthwindConnection)

        Try
            da.Fill(objDataSet, "Orders")
            da.SelectCommand.CommandText = "SELECT OrderID, ROUND(SUM(UnitPrice * Quantity * (1 - Discount)), 2) AS OrderTotal FROM [Order Details] GROUP BY OrderID"
            da.Fill(objDataSet, "Order Totals")
            objDataSet.Relations.Add("OrdersOrder_Totals", objDataSet.Tables("Orders").Columns("OrderID"), objDataSet.Tables("Order Totals").Columns("OrderID"))
            grdOrders.SetDataBinding(objDataSet, "Orders")
            grdOrder_Totals.SetDataBinding(objDataSet, "Orders.OrdersOrder_Totals")
        Catch ex As System.Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class

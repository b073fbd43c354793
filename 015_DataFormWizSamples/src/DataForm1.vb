Option Strict On
Option Explicit On
Imports System.Data.OleDb

Public Class DataForm1

    Friend Const NorthwindConnection As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=C:\Program Files\Microsoft Office\Office10\Samples\Northwind.mdb"

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        AddHandler Me.BindingContext(objDsOrders, "Orders").PositionChanged, AddressOf objDsOrders_PositionChanged

    End Sub

    Private Sub btnLoad_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLoad.Click
        Try
            Me.objDsOrders.Clear()
            FillDataSet(Me.objDsOrders)
        Catch ex As System.Exception
            MessageBox.Show(ex.Message)
        End Try
        objDsOrders_PositionChanged(Me, e)
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        Dim objChanges As DsOrders

        Try
            Me.BindingContext(objDsOrders, "Orders").EndCurrentEdit()
            objChanges = CType(objDsOrders.GetChanges, DsOrders)
            If Not objChanges Is Nothing Then
                UpdateDataSource(objChanges)
                objDsOrders.Merge(objChanges)
                objDsOrders.AcceptChanges()
            End If
        Catch ex As System.Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btnNavFirst_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNavFirst.Click
        Me.BindingContext(objDsOrders, "Orders").Position = 0
    End Sub

    Private Sub btnNavPrev_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNavPrev.Click
        Me.BindingContext(objDsOrders, "Orders").Position -= 1
    End Sub

    Private Sub btnNavNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNavNext.Click
        Me.BindingContext(objDsOrders, "Orders").Position += 1
    End Sub

    Private Sub btnLast_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLast.Click
        Me.BindingContext(objDsOrders, "Orders").Position = Me.BindingContext(objDsOrders, "Orders").Count - 1
    End Sub

    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Try
            Me.BindingContext(objDsOrders, "Orders").EndCurrentEdit()
            Me.BindingContext(objDsOrders, "Orders").AddNew()
        Catch ex As System.Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If Me.BindingContext(objDsOrders, "Orders").Count > 0 Then
            Me.BindingContext(objDsOrders, "Orders").RemoveAt(Me.BindingContext(objDsOrders, "Orders").Position)
        End If
        objDsOrders_PositionChanged(Me, e)
    End Sub

    Private Sub objDsOrders_PositionChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.lblNavLocation.Text = (Me.BindingContext(objDsOrders, "Orders").Position + 1).ToString & " of " & Me.BindingContext(objDsOrders, "Orders").Count.ToString
    End Sub

    Public Sub FillDataSet(ByVal dataSet As DsOrders)
        OrdersAdapter().Fill(dataSet, "Orders")
    End Sub

    Public Sub UpdateDataSource(ByVal ChangedRows As DsOrders)
        OrdersAdapter().Update(ChangedRows, "Orders")
    End Sub

    ' Reads and writes the Orders columns of a DsOrders.
    Private Function OrdersAdapter() As OleDbDataAdapter
        Dim cn As New OleDbConnection(NorthwindConnection)
        Dim da As New OleDbDataAdapter("SELECT OrderID, OrderDate, Freight FROM Orders", cn)

        da.InsertCommand = New OleDbCommand("INSERT INTO Orders (OrderDate, Freight) VALUES (?, ?)", cn)
        da.InsertCommand.Parameters.Add("OrderDate", OleDbType.DBDate, 0, "OrderDate")
        da.InsertCommand.Parameters.Add("Freight", OleDbType.Currency, 0, "Freight")
        da.UpdateCommand = New OleDbCommand("UPDATE Orders SET OrderDate = ?, Freight = ? WHERE OrderID = ?", cn)
        da.UpdateCommand.Parameters.Add("OrderDate", OleDbType.DBDate, 0, "OrderDate")
        da.UpdateCommand.Parameters.Add("Freight", OleDbType.Currency, 0, "Freight")
        da.UpdateCommand.Parameters.Add("Original_OrderID", OleDbType.Integer, 0, "OrderID").SourceVersion = DataRowVersion.Original
        da.DeleteCommand = New OleDbCommand("DELETE FROM Orders WHERE OrderID = ?", cn)
        da.DeleteCommand.Parameters.Add("Original_OrderID", OleDbType.Integer, 0, "OrderID").SourceVersion = DataRowVersion.Original
        AddHandler da.RowUpdated, AddressOf OrdersAdapter_RowUpdated
        Return da
    End Function

    ' OrderID is an autonumber: an added row takes the number the database gave it.
    Private Sub OrdersAdapter_RowUpdated(ByVal sender As Object, ByVal e As OleDbRowUpdatedEventArgs)
        If e.StatementType = StatementType.Insert Then
            e.Row("OrderID") = New OleDbCommand("SELECT @@IDENTITY", e.Command.Connection).ExecuteScalar()
        End If
    End Sub

End Class

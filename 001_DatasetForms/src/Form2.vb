' Builds a report of extended prices for ten consecutive orders, starting at the OrderID typed in
' TextBox1, from the Orders and Order Details tables. The data goes either into the untyped das1
' or into the typed Dataset31. Each button clears its dataset, refills both tables through the
' shared adapters, and replaces the first relation with a new Orders-to-details relation. It then
' hands the dataset to ExtendedPriceReport, which uses FirstRowIndex to find the starting row.
Imports System.Data.OleDb
Public Class Form2

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Both button handlers use these adapters, and each handler clears its dataset before filling
    ''' it.
    ''' </summary>
    Dim dap1 As OleDbDataAdapter = _
        New OleDbDataAdapter("Select * FROM Orders", _
        "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=C:\Program Files\Microsoft Office\Office10\Samples\Northwind.mdb")
    Dim dap2 As OleDbDataAdapter = _
        New OleDbDataAdapter("Select * FROM [Order Details]", _
        "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=C:\Program Files\Microsoft Office\Office10\Samples\Northwind.mdb")
    Dim das1 As DataSet = New DataSet()

    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Button1.Text = "Untyped"
        Button2.Text = "Typed"
        TextBox1.Text = "Enter OrderID"
        TextBox1.TextAlign = HorizontalAlignment.Right
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim dtbO As DataTable
        Dim dtbOD As DataTable
        das1.Clear()
        dap1.Fill(das1, "Orders")
        dap2.Fill(das1, "OrderDetails")
        dtbO = das1.Tables("Orders")
        Dim myKeys(0) As DataColumn
        myKeys(0) = das1.Tables(0).Columns("OrderID")
        ' The OrderID key lets FirstRowIndex call Rows.Find, which needs a primary key on the
        ' table.
        dtbO.PrimaryKey = myKeys
        dtbOD = das1.Tables("OrderDetails")
        ' The detail key has two parts, because one order has one detail row per product.
        Dim myKeysx(1) As DataColumn
        myKeysx(0) = das1.Tables(1).Columns("OrderID")
        myKeysx(1) = das1.Tables("OrderDetails").Columns("ProductID")
        dtbOD.PrimaryKey = myKeysx
        If das1.Relations.Count > 0 Then das1.Relations.Remove(das1.Relations(0))
        AddParentChildRelation(das1, "Orders", "OrderID", "OrderDetails", "OrderID")
        ExtendedPriceReport(das1, "OrdersOrderDetails")
    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        With Dataset31
            .Clear()
            dap1.Fill(Dataset31, "Orders")
            ' Filling the dataset with both tables may not work securely in one step. Using try-catch will remove duplicated constraint.
            Try
                dap2.Fill(Dataset31, "Order Details")
            Catch cex As ConstraintException
                ' After removing this constraint, the retried Fill loads the detail rows without
                ' the failing check.
                .Tables(1).Constraints.Remove(.Tables(1).Constraints("OrdersOrder_x0020_Details"))
                dap2.Fill(Dataset31, "Order Details")
            Catch ex As Exception
                MsgBox("Get help from your consultant.", , "Help")
                Exit Sub
            End Try
            If .Relations.Count > 0 Then .Relations.Remove(.Relations(0))
            AddParentChildRelation(Dataset31, "Orders", "OrderID", "Order Details", "OrderID")
            ' The relation name is read back from the relation just added, which is "OrdersOrder
            ' Details" here.
            ExtendedPriceReport(Dataset31, .Relations(0).RelationName)
        End With
    End Sub


    Sub AddParentChildRelation(ByVal mydas As DataSet, ByVal ParentTableName As String, ByVal ParentMatchColumnName As String, ByVal ChildTableName As String, ByVal ChildMatchColumnName As String)
        Dim myParentDac As DataColumn = mydas.Tables(ParentTableName).Columns(ParentMatchColumnName)
        Dim myDac As DataColumn = mydas.Tables(ChildTableName).Columns(ChildMatchColumnName)
        ' The relation name joins the two table names, so "Orders" and "OrderDetails" give
        ' "OrdersOrderDetails".
        Dim myRelationName As String = ParentTableName & ChildTableName
        Dim myDar As DataRelation = New DataRelation(myRelationName, myParentDac, myDac)
        mydas.Relations.Add(myDar)
    End Sub

    Sub ExtendedPriceReport(ByVal mydas As DataSet, ByVal drlname As String)
        Dim drc() As DataRow
        Dim extendedprice As Decimal
        Dim drl1 As DataRelation = mydas.Relations(drlname)
        Dim drcurrent As DataRow
        Dim n As Integer
        Dim OrderID As Integer
        Dim buf As String
        Dim tblO As DataTable = drl1.ParentTable
        ' A result of -1 covers both text that is not a number and an OrderID with no matching
        ' row.
        Dim S As Integer = FirstRowIndex(tblO) : If S = -1 Then MsgBox("OrderID too high or too low.  Please enter another OrderID.", MsgBoxStyle.Exclamation, "Out-of-bounds message") : Exit Sub
        ' from s = first index to s = firstindex + 9
        For S = S To S + 9
            Try
                drcurrent = tblO.Rows(S)
            Catch exc As Exception
                Exit For
            End Try
            ' drcurrent is a parentrow for a given orderid
            ' getchildrows gets the actual rows for the relation in drcurrent as an array, drc
            drc = drcurrent.GetChildRows(mydas.Relations(0))
            For n = 0 To drc.GetUpperBound(0) '(0) element is the row, (1) element is a column
                ' hard coded column numbers 2, 3 and 4 are price, quantity and discount-level
                extendedprice = extendedprice + drc(n)(2) * drc(n)(3) * (1 - drc(n)(4))
            Next
            OrderID = drcurrent(0)
            buf = buf & "Extended Price = " & Format(extendedprice.ToString, "Currency") & " for Order ID " & OrderID.ToString & "." & vbCr
            ' The total is reset here so that each order's sum starts at zero.
            extendedprice = 0
        Next
        MsgBox(buf)
    End Sub
    ''' <summary>
    ''' Rows.Find only returns the matching row, not its position, so after Find confirms the row
    ''' exists, a linear scan finds its index.
    ''' </summary>
    Function FirstRowIndex(ByVal tbl1 As DataTable) As Integer
        ' Text that is no number, such as the "Enter OrderID" prompt, matches no order.
        If Not IsNumeric(TextBox1.Text) Then FirstRowIndex = -1 : Exit Function
        Dim candidate As DataRow = tbl1.Rows.Find(TextBox1.Text)
        If candidate Is Nothing Then FirstRowIndex = -1 : Exit Function
        Dim c As Integer
        For c = 0 To tbl1.Rows.Count - 1
            If tbl1.Rows(c)(0) = CInt(TextBox1.Text) Then
                FirstRowIndex = c
                Exit For
            End If
        Next
    End Function
End Class

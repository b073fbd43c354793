Imports DataFormWizSamples

''' <summary>
''' Opens each data form through the menu's links and checks grids, text boxes and the Northwind
''' rows they write, putting back what a test changes.
''' </summary>
Public Class DataFormWizSamplesTests
    Private Shared Function Text(ByVal form As Form, ByVal name As String) As String
        Return Dialogs.Control(form, name).Text
    End Function

    ''' <summary>Types into a bound text box and leaves it, which writes the text to the data.</summary>
    Private Shared Sub Type(ByVal form As Form, ByVal name As String, ByVal text As String)
        Dim box As Control = Dialogs.Control(form, name)
        box.Text = text
        ' Setting Text alone does not reach the data until the box is left; WriteValue on its
        ' first binding pushes the value to the source now, so a following button click sees it.
        box.DataBindings(0).WriteValue()
    End Sub

    Private Shared Function Grid(ByVal form As Form, ByVal name As String) As DataGrid
        Return CType(Dialogs.Control(form, name), DataGrid)
    End Function

    Private Shared Function Rows(ByVal grid As DataGrid) As Integer
        ' Counts through the binding manager for the grid's source and member, so for a related
        ' member only the current parent's child rows are counted.
        Return grid.BindingContext(grid.DataSource, grid.DataMember).Count
    End Function

    <Fact>
    Public Sub TheMenuNamesEachSampleAndOpensItsForm()
        Using boxes As New Dialogs(), menu As New Form1()
            menu.Show()
            Assert.Equal({"TextBox Navigation and Manipulation", "Add Updateable Data Source to DataGrid", "Main/sub form with 2 DataGrid Controls", "Main table form with Aggregated sub form"},
                         {Text(menu, "LinkLabel1"), Text(menu, "LinkLabel2"), Text(menu, "LinkLabel3"), Text(menu, "LinkLabel4")})
            ' No answers are queued, so Dialogs records each modal form's caption in Titles and
            ' closes it, after which the link must show as visited.
            For link As Integer = 1 To 4
                Dialogs.Follow(menu, "LinkLabel" & link)
                Assert.True(CType(Dialogs.Control(menu, "LinkLabel" & link), LinkLabel).LinkVisited)
            Next
            Assert.Equal({"DataForm1", "DataForm2", "DataForm3", "DataForm4"}, boxes.Titles)
            Assert.True(menu.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub TextBoxesNavigateAddUpdateAndDeleteOrders()
        ' The count sets the expected navigation labels, and the highest OrderID bounds the delete
        ' in Finally, which removes any order the test added even when an assertion fails.
        Dim count As Long = CLng(Scalar(Northwind, "SELECT COUNT(*) FROM Orders"))
        Dim last As Object = Scalar(Northwind, "SELECT MAX(OrderID) FROM Orders")
        Dim seen As New List(Of Object)
        Try
            Assert.Equal({"DataForm1"}, Dialogs.Open(Of Form1)("LinkLabel1",
                Sub(f)
                    Dialogs.Click(f, "btnLoad")
                    Dialogs.Click(f, "btnNavNext")
                    ' After one Next the second order is current, so with N orders the label reads
                    ' "2 of N" and the boxes show order 10249 and its freight 11.61.
                    seen.Add(Text(f, "lblNavLocation") & " " & Text(f, "editOrderID") & " " & Text(f, "editFreight"))
                    Dialogs.Click(f, "btnLast")
                    seen.Add(Text(f, "lblNavLocation"))
                    Dialogs.Click(f, "btnAdd")
                    Type(f, "editOrderDate", "1998-02-01")
                    Type(f, "editFreight", "12.5")
                    ' Update writes the added order; the query finds it by the ID the form now
                    ' shows and the date typed, and its freight must come back as 12.5.
                    Dialogs.Click(f, "btnUpdate")
                    seen.Add(Scalar(Northwind, "SELECT Freight FROM Orders WHERE OrderID = ? AND OrderDate = ?", Text(f, "editOrderID"), "1998-02-01 00:00:00"))
                    ' Deleting the added row and updating again must bring the order count back to
                    ' what it was before.
                    Dialogs.Click(f, "btnDelete")
                    Dialogs.Click(f, "btnUpdate")
                End Sub))
            ' With N = 830 orders, for example, the list must read "2 of 830 10249 11.61", "830 of
            ' 830" and 12.5.
            Assert.Equal({"2 of " & count & " 10249 11.61", count & " of " & count, 12.5D}, seen)
            Assert.Equal(count, CLng(Scalar(Northwind, "SELECT COUNT(*) FROM Orders")))
        Finally
            Scalar(Northwind, "DELETE FROM Orders WHERE OrderID > ?", last)
        End Try
    End Sub

    ''' <summary>The database keeps Order Details' relationship to Orders: an order with lines stays, and so do its lines.</summary>
    <Fact>
    Public Sub DeletingAnOrderThatHasLinesIsRefused()
        ' The update is refused by the database's foreign key, so besides the form's caption one
        ' box is shown, with that error.
        Dim shown As List(Of String) = Dialogs.Open(Of Form1)("LinkLabel1",
            Sub(f)
                Dialogs.Click(f, "btnLoad")
                Dialogs.Click(f, "btnDelete")
                Dialogs.Click(f, "btnUpdate")
            End Sub)
        Assert.Equal(2, shown.Count)
        Assert.Contains("FOREIGN KEY constraint failed", shown(1))
        ' Order 10248 and its three detail lines must both remain after the refused delete.
        Assert.Equal({1L, 3L}, {Scalar(Northwind, "SELECT COUNT(*) FROM Orders WHERE OrderID = ?", 10248), Scalar(Northwind, "SELECT COUNT(*) FROM [Order Details] WHERE OrderID = ?", 10248)})
    End Sub

    <Fact>
    Public Sub GridLoadsSavesUpdatedFreightAndCancelsTheRest()
        Dim seen As New List(Of Object)
        Try
            Assert.Equal({"DataForm2"}, Dialogs.Open(Of Form1)("LinkLabel2",
                Sub(f)
                    ' By what the assertions expect, column 0 of a row holds Freight and column 2
                    ' the OrderID.
                    Dim orders As DataGrid = Grid(f, "grdOrders")
                    Dialogs.Click(f, "btnLoad")
                    seen.Add(Rows(orders))
                    seen.Add(orders(0, 2))
                    orders(0, 0) = 40D
                    ' Only the first row's edit is pending, so this Update leaves 40 as the
                    ' freight of order 10248.
                    Dialogs.Click(f, "btnUpdate")
                    seen.Add(Scalar(Northwind, "SELECT Freight FROM Orders WHERE OrderID = ?", 10248))
                    orders(0, 0) = 32.38D
                    orders(1, 0) = 99D
                    ' Both rows are edited again and Cancel All drops those unsaved edits: row 0
                    ' returns to the saved 40, not 32.38, and row 1 to 11.61, not 99.
                    Dialogs.Click(f, "btnCancelAll")
                    seen.Add(orders(0, 0))
                    seen.Add(orders(1, 0))
                    ' This Update follows the cancel, so the database must still hold 40 and
                    ' 11.61, as the second assertion checks.
                    Dialogs.Click(f, "btnUpdate")
                End Sub))
            Assert.Equal(New Object() {CInt(CLng(Scalar(Northwind, "SELECT COUNT(*) FROM Orders"))), 10248, 40D, 40D, 11.61D}, seen)
            Assert.Equal({40D, 11.61D}, {Scalar(Northwind, "SELECT Freight FROM Orders WHERE OrderID = ?", 10248), Scalar(Northwind, "SELECT Freight FROM Orders WHERE OrderID = ?", 10249)})
        Finally
            ' Freight of order 10248 goes back to 32.38 whether or not the test passed, since the
            ' other tests read the same database.
            Scalar(Northwind, "UPDATE Orders SET Freight = ? WHERE OrderID = ?", 32.38D, 10248)
        End Try
    End Sub

    <Fact>
    Public Sub SubGridShowsTheLinesOfTheSelectedOrder()
        Dim seen As New List(Of Object)
        Assert.Equal({"DataForm3"}, Dialogs.Open(Of Form1)("LinkLabel3",
            Sub(f)
                Dim details As DataGrid = Grid(f, "grdOrder_Details")
                Dialogs.Click(f, "btnLoad")
                ' Selecting the third order row makes the details grid list only that order's
                ' lines, each read as OrderID:column 1.
                Grid(f, "grdOrders").CurrentRowIndex = 2
                For row As Integer = 0 To Rows(details) - 1
                    seen.Add(details(row, 0) & ":" & details(row, 1))
                Next
            End Sub))
        Assert.Equal({"10250:41", "10250:51", "10250:65"}, seen)
    End Sub

    <Fact>
    Public Sub SubGridShowsTheTotalOfTheSelectedOrder()
        Dim seen As New List(Of Object)
        Assert.Equal({"DataForm4"}, Dialogs.Open(Of Form1)("LinkLabel4",
            Sub(f)
                Dim totals As DataGrid = Grid(f, "grdOrder_Totals")
                Dialogs.Click(f, "btnLoad")
                ' With order 10250 selected the totals grid holds one row; the assertion also
                ' fixes the types as an Integer count, a Long OrderID and a Double total of
                ' 1552.6.
                Grid(f, "grdOrders").CurrentRowIndex = 2
                seen.Add(Rows(totals))
                seen.Add(totals(0, 0))
                seen.Add(totals(0, 1))
            End Sub))
        Assert.Equal(New Object() {1, 10250L, 1552.6}, seen)
    End Sub
End Class

Imports ADODBNorthwind

''' <summary>005 over 003, which inherits 024's analyzer.</summary>
Public Class ADODBNorthwindTests
    <Fact>
    Public Sub MainShowsTheDefaultAndTheNamedTableWithTheirCounts()
        Using boxes As New Dialogs()
            Dialogs.Start("ADODBNorthwindLibUser")
            ' Each box is the row source and its row count, the default table first and then the
            ' named one.
            Assert.Equal({"SELECT * FROM Shippers, 3", "SELECT * FROM Categories, 8"}, boxes.Shown)
        End Using
    End Sub

    <Fact>
    Public Sub TotalsComeFromTheOrderLinesThroughBaseAndOverride()
        Dim orders As New MyADODBNorthwind()
        ' The count stays 0 until a total has run through the inherited code.
        Assert.Equal(0, CInt(orders.InheritedLineItems))
        ' 10258: (50 * 15.20 + 65 * 17.00 + 6 * 25.60) less 20 %.
        Assert.Equal(1614.88D, orders.MyTotalOrder(10258))
        ' After MyTotalOrder(10258) it holds 3, the three lines of that order in the comment
        ' above.
        Assert.Equal(3, CInt(orders.InheritedLineItems))
        Assert.Equal(440D, orders.TotalOrder(10248))
        ' 660 is 10248's total of 440 times 1.5.
        Assert.Equal(660D, orders.MyPercentIncrease(10248, 1.5))
    End Sub

    <Fact>
    Public Sub OrderLineItemsCountsTheLinesOfARangeOfOrders()
        Dim orders As New MyADODBNorthwind()
        Assert.Equal(8, orders.OrderLineItems(10248, 10250))
    End Sub

    <Fact>
    Public Sub RowsBracketsANameWithSpacesAndRefusesBracketsInside()
        Dim lines As New Rows("Order Details")
        ' A name with a space is wrapped in brackets, so the SQL reads it as one identifier.
        Assert.Equal("SELECT * FROM [Order Details]", lines.RowSource)
        Assert.Equal(CInt(Scalar(Northwind, "SELECT COUNT(*) FROM [Order Details]")), lines.RowCount)
        ' A closing bracket inside a name would end the bracketed identifier early and let the
        ' rest run as SQL, so Rows refuses it.
        Assert.Throws(Of ArgumentException)(Function() New Rows("[Order]] Details]"))
        Assert.Throws(Of ArgumentException)(Function() New Rows("Orders] WHERE 1=1; --"))
    End Sub
End Class

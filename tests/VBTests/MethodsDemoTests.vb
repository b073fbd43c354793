Imports MethodsDemoLibrary

''' <summary>016 over 008.</summary>
Public Class MethodsDemoTests
    <Fact>
    Public Sub MainAddsXToTheLastShipperAfterYesThenRestoresIt()
        ' Answers in order: OK, Yes to adding x, OK, then Yes to removing it again.
        Using boxes As New Dialogs(DialogResult.OK, DialogResult.Yes, DialogResult.OK, DialogResult.Yes)
            ' HandlesLeftOpen must report 0 for the Northwind database across the whole run.
            Assert.Equal(0, HandlesLeftOpen(Northwind, Sub() Dialogs.Start("MethodsDemoLibUser")))
            Assert.Equal({"Before - Last value: Federal Shipping",
                          "Are you sure that you want to execute this?" & vbCr & "UPDATE Shippers SET CompanyName = 'Federal Shippingx' WHERE ShipperID=3",
                          "After - Last value: Federal Shippingx",
                          "Are you sure that you want to execute this?" & vbCr & "UPDATE Shippers SET CompanyName = 'Federal Shipping' WHERE ShipperID=3",
                          "Restored - Last value: Federal Shipping"}, boxes.Shown)
        End Using
    End Sub

    <Fact>
    Public Sub NoLeavesTheShipperAsItIs()
        Using boxes As New Dialogs(DialogResult.No)
            ' No declines the update, so the name read after the Using block is still the original
            ' one.
            Call New MyArraySubAndFunctionMethods("Shippers", 1).ChangeShippersName("Changed", 3)
        End Using
        Assert.Equal("Federal Shipping", Scalar(Northwind, "SELECT CompanyName FROM Shippers WHERE ShipperID = ?", 3))
    End Sub

    <Fact>
    Public Sub SharedTotalOrderTotalsAnOrdersLines()
        ' 440 is the sum of order 10248's three lines: 168 + 98 + 174.
        Assert.Equal(0, HandlesLeftOpen(Northwind, Sub() Assert.Equal(440D, MyArraySubAndFunctionMethods.TotalOrder(10248))))
    End Sub
End Class

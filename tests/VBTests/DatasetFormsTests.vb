Imports DatasetForms

''' <summary>
''' Drives Form3 through the VBDotNetShippers rows and Form2's price report, comparing the text
''' boxes and boxes shown with what Scalar reads from the database.
''' </summary>
Public Class DatasetFormsTests
    Private Shared Function TextBoxes(ByVal form As Form) As String()
        Return {Dialogs.Control(form, "TextBox1").Text, Dialogs.Control(form, "TextBox2").Text, Dialogs.Control(form, "TextBox3").Text}
    End Function

    ''' <summary>
    ''' Builds the three values Form3's text boxes should show for a shipper: its ID as text, then
    ''' its CompanyName and Phone.
    ''' </summary>
    Private Shared Function Shipper(ByVal id As Object) As String()
        Return {CStr(id), CStr(Scalar(Northwind, "SELECT CompanyName FROM VBDotNetShippers WHERE ShipperID = ?", id)),
                CStr(Scalar(Northwind, "SELECT Phone FROM VBDotNetShippers WHERE ShipperID = ?", id))}
    End Function

    <Fact>
    Public Sub Form3ShowsAndMovesThroughTheShippers()
        ' The highest ID is read first so Button4 can be checked to reach the last shipper;
        ' Button1 must return to the first whatever Button2 did.
        Dim last As Object = Scalar(Northwind, "SELECT MAX(ShipperID) FROM VBDotNetShippers")
        Using form As New Form3()
            form.Show()
            Assert.Equal(Shipper(1), TextBoxes(form))
            Dialogs.Click(form, "Button3")
            Assert.Equal(Shipper(2), TextBoxes(form))
            Dialogs.Click(form, "Button4")
            Assert.Equal(Shipper(last), TextBoxes(form))
            Dialogs.Click(form, "Button2")
            Dialogs.Click(form, "Button1")
            Assert.Equal(Shipper(1), TextBoxes(form))
        End Using
    End Sub

    ''' <summary>The row shown before Blank keeps its values when the typed ones are left (validated).</summary>
    <Fact>
    Public Sub BlankThenInsertAddsARowAndShowsItsNewShipperID()
        Using form As New Form3()
            form.Show()
            Dialogs.Click(form, "Button3")
            ' The second shipper's values are read from the database before Blank (Button5) clears
            ' the boxes.
            Dim before As String() = Shipper(2)
            Dialogs.Click(form, "Button5")
            Dialogs.Control(form, "TextBox2").Text = "Acme Freight"
            Dialogs.Control(form, "TextBox3").Text = "(555) 123-4567"
            ' ValidateChildren runs the boxes' validation, as leaving them does, before Insert
            ' (Button6).
            form.ValidateChildren()
            Dialogs.Click(form, "Button6")
            ' The new row is taken as the highest ShipperID, and Finally deletes it so later tests
            ' see the table as it was.
            Dim added As Object = Scalar(Northwind, "SELECT MAX(ShipperID) FROM VBDotNetShippers")
            Try
                Assert.Equal({CStr(added), "Acme Freight", "(555) 123-4567"}, Shipper(added))
                Assert.Equal(Shipper(added), TextBoxes(form))
                Assert.Equal(before, Shipper(2))
            Finally
                Scalar(Northwind, "DELETE FROM VBDotNetShippers WHERE ShipperID = ?", added)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheShownRow()
        ' A spare row is inserted and taken as the highest ID, so Last (Button4) shows it and
        ' Delete (Button7) removes just that one while shipper 1 stays.
        Scalar(Northwind, "INSERT INTO VBDotNetShippers (CompanyName, Phone) VALUES (?, ?)", "Gone Freight", "1")
        Dim added As Object = Scalar(Northwind, "SELECT MAX(ShipperID) FROM VBDotNetShippers")
        Using form As New Form3()
            form.Show()
            Dialogs.Click(form, "Button4")
            Dialogs.Click(form, "Button7")
            Assert.Equal(0L, Scalar(Northwind, "SELECT COUNT(*) FROM VBDotNetShippers WHERE ShipperID = ?", added))
            Assert.Equal(1L, Scalar(Northwind, "SELECT COUNT(*) FROM VBDotNetShippers WHERE ShipperID = ?", 1))
        End Using
    End Sub

    <Fact>
    Public Sub UpdateSavesTheEditedRow()
        Dim before As String() = Shipper(2)
        Using form As New Form3()
            form.Show()
            Dialogs.Click(form, "Button3")
            Dialogs.Control(form, "TextBox3").Text = "(555) 000-0000"
            form.ValidateChildren()
            Try
                ' Button8 must save only the new Phone; Finally writes the old phone back to
                ' shipper 2.
                Dialogs.Click(form, "Button8")
                Assert.Equal({before(0), before(1), "(555) 000-0000"}, Shipper(2))
            Finally
                Scalar(Northwind, "UPDATE VBDotNetShippers SET Phone = ? WHERE ShipperID = ?", before(2), 2)
            End Try
        End Using
    End Sub

    ''' <summary>The box Form2 shows after a click with the OrderID typed in.</summary>
    Private Shared Function Report(ByVal button As String, ByVal orderId As String) As List(Of String)
        ' Dialogs is created before the click so the report's box gets OK and its text is
        ' returned.
        Using boxes As New Dialogs(), form As New Form2()
            form.Show()
            Dialogs.Control(form, "TextBox1").Text = orderId
            Dialogs.Click(form, button)
            Return boxes.Shown
        End Using
    End Function

    ''' <summary>
    ''' The expected extended price of each order from 10248 to 10257, in that order.
    ''' </summary>
    Private Shared ReadOnly Prices As Decimal() = {440D, 1863.4D, 1552.6D, 654.06D, 3597.9D, 1444.8D, 556.62D, 2490.5D, 517.8D, 1119.9D}

    Private Shared Function From10248() As String
        For i As Integer = 0 To 9
            ' The function's own result variable starts as Nothing, which &= treats as empty; each
            ' line formats its price as currency in the current culture and ends in a carriage
            ' return, so the ten lines form one box text.
            From10248 &= "Extended Price = " & Prices(i).ToString("C") & " for Order ID " & (10248 + i) & "." & vbCr
        Next
    End Function

    <Fact>
    Public Sub UntypedReportsTenOrdersFromTheOneTypedIn()
        Assert.Equal({From10248}, Report("Button1", "10248"))
    End Sub

    <Fact>
    Public Sub TypedReportsTenOrdersFromTheOneTypedIn()
        Assert.Equal({From10248}, Report("Button2", "10248"))
    End Sub

    <Fact>
    Public Sub AnOrderIDThatIsNotThereIsOutOfBounds()
        ' An OrderID with no orders and text that is not a number must give the same out-of-range
        ' box, through either button.
        Assert.Equal({"OrderID too high or too low.  Please enter another OrderID."}, Report("Button2", "99999"))
        Assert.Equal({"OrderID too high or too low.  Please enter another OrderID."}, Report("Button1", "Enter OrderID"))
    End Sub

    ''' <summary>A detail line without its order breaks OrdersOrder_x0020_Details: Typed drops it and fills again.</summary>
    <Fact>
    Public Sub TypedReportsDespiteADetailLineWithoutItsOrder()
        ' Inserts a detail line whose OrderID 99990 has no order, and Finally removes it whether
        ' or not the report matched.
        Scalar(Northwind, "INSERT INTO [Order Details] VALUES (?, ?, ?, ?, ?)", 99990, 11, 1, 1, 0)
        Try
            Assert.Equal({From10248}, Report("Button2", "10248"))
        Finally
            Scalar(Northwind, "DELETE FROM [Order Details] WHERE OrderID = ?", 99990)
        End Try
    End Sub
End Class

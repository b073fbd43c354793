Imports OrderIDServiceClient

''' <summary>017's service on the web host, through 018's program.</summary>
Public Class OrderIDServiceTests
    <Fact>
    Public Sub ButtonsShowTheServicesAnswersForTheOrderTyped()
        Using form As New Form1()
            form.Show()
            Dialogs.Control(form, "TextBox1").Text = "10248"
            Dialogs.Click(form, "Button1")
            ' Format with "C" uses the current culture, as the form's text does, so the check
            ' holds whatever the currency symbol.
            Assert.Equal("Freight is " & Format(32.38D, "C") & ".", Dialogs.Control(form, "Label2").Text)
            Dialogs.Click(form, "Button2")
            ' Each line gives quantity, product and extended price; 168 + 98 + 174 gives the 440
            ' total checked next.
            Assert.Equal({"12 of Queso Cabrales for " & Format(168, "c"), "10 of Singaporean Hokkien Fried Mee for " & Format(98, "c"),
                          "5 of Mozzarella di Giovanni for " & Format(174, "c")}, CType(Dialogs.Control(form, "ListBox1"), ListBox).Items.Cast(Of String)())
            Dialogs.Click(form, "Button3")
            Assert.Equal("Total price is " & Format(440D, "C") & ".", Dialogs.Control(form, "Label2").Text)
        End Using
    End Sub

    <Fact>
    Public Sub AnUnknownOrderHasNoFreightLinesOrTotal()
        Dim service As New telmezo.OrderIDService()
        ' The service is called directly on the web host, with no form, for order "1", which has
        ' no data.
        service.Url = Browser.Host & "/OrderIDService/OrderIDService.asmx"
        Assert.Equal(0D, service.Freight("1"))
        Assert.Equal(0, service.Items("1").Tables(0).Rows.Count)
        ' An unknown order yields zero freight, an empty first table and a zero total rather than
        ' an error.
        Assert.Equal(0D, service.TotalPrice("1"))
    End Sub
End Class

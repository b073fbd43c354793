''' <summary>034's page on the web host.</summary>
Public Class WebDataSamplesTests
    Private Const Page As String = "/WebDataSamples/WebForm3.aspx"

    <Fact>
    Public Sub GridListsTheShippersSelectFillsTheBoxesAndRefreshClearsThem()
        Dim browser As New Browser()
        browser.Open(Page)
        ' Row index 1 of the grid holds shipper 1 with its three columns.
        Assert.Equal({"1", "Speedy Express", "(503) 555-9831"}, browser.Rows()(1))
        ' Click sets TextBox1 to 2 before pressing Button1, which fills the name and phone boxes
        ' for shipper 2.
        browser.Click("Button1", "TextBox1", "2")
        Assert.Equal("United Package", browser.Field("TextBox2"))
        Assert.Equal("(503) 555-3199", browser.Field("TextBox3"))
        browser.Click("Button5")
        Assert.Equal("", browser.Field("TextBox2"))
        ' A non-numeric ID leaves the boxes empty and the grid unchanged.
        browser.Click("Button1", "TextBox1", "abc")
        Assert.Equal("", browser.Field("TextBox2"))
        Assert.Equal("Speedy Express", browser.Rows()(1)(1))
    End Sub

    <Fact>
    Public Sub InsertUpdateAndDeleteChangeTheTable()
        Dim browser As New Browser()
        browser.Open(Page)
        browser.Click("Button4", "TextBox2", "Test Shipper", "TextBox3", "(555) 555-0100")
        ' The new row is last in the grid, and its ID in cell 0 is reused for the update and the
        ' delete.
        Dim added As String() = browser.Rows().Last()
        Assert.Equal({"Test Shipper", "(555) 555-0100"}, added.Skip(1))
        browser.Click("Button3", "TextBox1", added(0), "TextBox2", "Renamed Shipper", "TextBox3", "(555) 555-0199")
        Assert.Equal({added(0), "Renamed Shipper", "(555) 555-0199"}, browser.Rows().Last())
        browser.Click("Button2", "TextBox1", added(0))
        ' After the delete, no row carries the new ID.
        Assert.DoesNotContain(browser.Rows(), Function(row) row(0) = added(0))
    End Sub

    <Fact>
    Public Sub AnUnknownShipperIDWritesTheExitTrap()
        Dim browser As New Browser()
        browser.Open(Page)
        ' ID 999 has no row, so both delete and update put their exit-trap text at the start of
        ' the page.
        browser.Click("Button2", "TextBox1", "999")
        Assert.StartsWith("DELETE exit trap", browser.Html)
        browser.Click("Button3", "TextBox1", "999")
        Assert.StartsWith("UPDATE exit trap", browser.Html)
    End Sub
End Class

Imports System.IO

''' <summary>002's services on the web host, through 006's proxies and example.</summary>
Public Class DaysTilEOMTests
    <Fact>
    Public Sub ExampleGetsTheDayCountThroughEachProxyBothWays()
        ' Console output goes to a StringWriter and is restored in Finally, so the example's lines
        ' can be read even if Start throws.
        Dim output As New StringWriter()
        Dim standard As TextWriter = Console.Out
        Console.SetOut(output)
        Try
            Dialogs.Start("DaysTilEOMExample", "2023-02-10", "0101")
        Finally
            Console.SetOut(standard)
        End Try
        ' One line per proxy with both counts; 10 February 2023 is 18 days before that month's
        ' last day (28 - 10).
        Assert.Equal({"telmezo: 18, 18", "localhost: 18, 18", "teldato: 18, 18", "com.meldedex.www: 18, 18"},
                     output.ToString().Split({Environment.NewLine}, StringSplitOptions.RemoveEmptyEntries))
    End Sub

    <Fact>
    Public Sub OnlyUserIDsOfFourCharactersFrom101To499GetACount()
        Dim service As New WindowsDaysTilEOMClient.telmezo.DaysTilEOM()
        service.Url = Browser.Host & "/DaysTilEOM/DaysTilEOM.asmx"
        ' 31 January 2024 is the month's last day, giving 0 for ID 0499; 0500 is above 499, so it
        ' gets -1.
        Assert.Equal(0, service.DaysTilEOM("2024-01-31", "0499"))
        Assert.Equal(-1, service.DaysTilEOM("2023-02-10", "0500"))
    End Sub

    <Fact>
    Public Sub DaysTilEomServiceAnswersThroughItsOwnPage()
        Dim page As New Browser()
        page.Open("/DaysTilEOM/DaysTilEomService.asmx/DaysTillEOM?indate=2023-02-10&userid=0101")
        Assert.Contains(">18</int>", page.Html)
    End Sub
End Class

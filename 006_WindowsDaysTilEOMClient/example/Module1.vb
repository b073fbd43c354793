''' <summary>
''' Asks the DaysTilEOM service through each proxy, called directly and with Begin/End, for the days
''' left in the month of a date for a user ID: the arguments, or today and 0101. Each proxy's Url
''' points at the service on this machine.
''' </summary>
Module Module1
    Private Const Service As String = "http://localhost/DaysTilEOM/DaysTilEOM.asmx"

    Sub Main(ByVal args() As String)
        Dim indate As String = Today.ToString("yyyy-MM-dd")
        Dim userid As String = "0101"
        If args.Length = 2 Then
            indate = args(0)
            userid = args(1)
        End If

        Dim telmezo As New WindowsDaysTilEOMClient.telmezo.DaysTilEOM()
        telmezo.Url = Service
        Console.WriteLine("telmezo: " & telmezo.DaysTilEOM(indate, userid) & ", " & telmezo.EndDaysTilEOM(telmezo.BeginDaysTilEOM(indate, userid, Nothing, Nothing)))

        Dim localhost As New WindowsDaysTilEOMClient.localhost.DaysTilEOM()
        localhost.Url = Service
        Console.WriteLine("localhost: " & localhost.GetDaysTilEOM(indate, userid) & ", " & localhost.EndDaysTilEOM(localhost.BeginDaysTilEOM(indate, userid, Nothing, Nothing)))

        Dim teldato As New WindowsDaysTilEOMClient.teldato.DaysTilEOM()
        teldato.Url = Service
        Console.WriteLine("teldato: " & teldato.GetDaysTilEOM(indate, userid) & ", " & teldato.EndDaysTilEOM(teldato.BeginDaysTilEOM(indate, userid, Nothing, Nothing)))

        Dim meldedex As New WindowsDaysTilEOMClient.com.meldedex.www.DaysTilEOM()
        meldedex.Url = Service
        Console.WriteLine("com.meldedex.www: " & meldedex.GetDaysTilEOM(indate, userid) & ", " & meldedex.EndDaysTilEOM(meldedex.BeginDaysTilEOM(indate, userid, Nothing, Nothing)))
    End Sub
End Module

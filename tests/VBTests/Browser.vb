Imports System.Net
Imports System.Text.RegularExpressions

''' <summary>
''' Reads the web host's pages as a browser does: keeps the session cookie, follows redirects, and
''' posts a page's form back with a button, as a click on it does.
''' </summary>
Public Class Browser
    Public Const Host As String = "http://localhost"

    Private ReadOnly Cookies As New CookieContainer()
    ''' <summary>Where the last request ended, after any redirect, and the page it got.</summary>
    Public Address As Uri
    Public Html As String

    Public Sub Open(ByVal path As String)
        Send(New Uri(Host & path), Nothing)
    End Sub

    ''' <summary>Posts the form back with the named button and the fields given as name, value pairs.</summary>
    Public Sub Click(ByVal button As String, ParamArray fields As String())
        Dim values As New Dictionary(Of String, String)
        For Each input As Match In Regex.Matches(Html, "<input[^>]*>")
            Dim name As Match = Regex.Match(input.Value, "name=""([^""]*)""")
            Dim type As String = Regex.Match(input.Value, "type=""([^""]*)""").Groups(1).Value
            If name.Success AndAlso type <> "submit" Then values(name.Groups(1).Value) = WebUtility.HtmlDecode(Regex.Match(input.Value, "value=""([^""]*)""").Groups(1).Value)
        Next
        For i As Integer = 0 To fields.Length - 1 Step 2
            values(fields(i)) = fields(i + 1)
        Next
        values(button) = "clicked"
        Dim body As String = String.Join("&", values.Select(Function(v) Uri.EscapeDataString(v.Key) & "=" & Uri.EscapeDataString(v.Value)))
        Send(Address, body)
    End Sub

    Private Sub Send(ByVal url As Uri, ByVal form As String)
        Dim request As HttpWebRequest = CType(WebRequest.Create(url), HttpWebRequest)
        request.CookieContainer = Cookies
        If form IsNot Nothing Then
            request.Method = "POST"
            request.ContentType = "application/x-www-form-urlencoded"
            Using writer As New IO.StreamWriter(request.GetRequestStream())
                writer.Write(form)
            End Using
        End If
        Using response As HttpWebResponse = CType(request.GetResponse(), HttpWebResponse)
            Address = response.ResponseUri
            Using reader As New IO.StreamReader(response.GetResponseStream())
                Html = reader.ReadToEnd()
            End Using
        End Using
    End Sub

    ''' <summary>The value of the page's input field with that name.</summary>
    Public Function Field(ByVal name As String) As String
        Dim input As String = Regex.Match(Html, "<input[^>]*name=""" & name & """[^>]*>").Value
        Return WebUtility.HtmlDecode(Regex.Match(input, "value=""([^""]*)""").Groups(1).Value)
    End Function

    ''' <summary>The text of each cell of the page's table, row by row.</summary>
    Public Function Rows() As List(Of String())
        Dim table As New List(Of String())
        For Each row As Match In Regex.Matches(Html, "<tr[^>]*>(.*?)</tr>", RegexOptions.Singleline)
            table.Add(Regex.Matches(row.Groups(1).Value, "<td[^>]*>(.*?)</td>", RegexOptions.Singleline).Cast(Of Match).Select(Function(c) WebUtility.HtmlDecode(c.Groups(1).Value.Trim())).ToArray())
        Next
        Return table
    End Function
End Class

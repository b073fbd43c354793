Imports MyNWTables

Public Class MyNWTablesTests
    ''' <summary>
    ''' Fills the user ID and password boxes, clicks Button1 and returns every box text shown, in
    ''' order.
    ''' </summary>
    Private Shared Function ShowScalar(ByVal userId As String, ByVal password As String) As List(Of String)
        Using boxes As New Dialogs(), form As New Form1()
            form.Show()
            Dialogs.Control(form, "TextBox1").Text = userId
            Dialogs.Control(form, "TextBox2").Text = password
            Dialogs.Click(form, "Button1")
            Return boxes.Shown
        End Using
    End Function

    Private Shared Function ConnectionString(ByVal userId As String, ByVal password As String) As String
        ' The first box each login shows is the connection string built from the typed
        ' credentials, naming the workgroup file and the database.
        Return "Provider = Microsoft.Jet.OLEDB.4.0;Jet OLEDB:System database=MyNWTables.mdw;Data Source = MyNWTables.mdb;User ID=" & userId & ";Password=" & password
    End Function

    <Fact>
    Public Sub AWorkgroupUserSeesTheNumberOfCategories()
        Assert.Equal({ConnectionString("Clerk", "nwclerk"), "The number of categories is 8."}, ShowScalar("Clerk", "nwclerk"))
    End Sub

    <Fact>
    Public Sub AWrongPasswordIsRefusedByOpen()
        ' The connection string is still shown first; the refusal text comes in the second box.
        Assert.Equal({ConnectionString("Clerk", "wrong"), "Not a valid account name or password."}, ShowScalar("Clerk", "wrong"))
    End Sub

    <Fact>
    Public Sub EmptyFieldsAreWarnedOfBeforeOpenRefusesThem()
        ' Each empty field is warned about in turn, yet the connection is still attempted with
        ' empty credentials.
        Assert.Equal({"Input a UserID please.", "Input a Password please.", ConnectionString("", ""), "Not a valid account name or password."}, ShowScalar("", ""))
    End Sub

    <Fact>
    Public Sub AddXAndRemoveXChangeAlfkisCompanyName()
        Using boxes As New Dialogs(), form As New Form1()
            form.Show()
            Dialogs.Click(form, "Button3")
            ' Clicking Button3 before Button2 finds no table to update.
            Assert.Equal("No DataTable to update.", boxes.Shown(0))
            Dialogs.Control(form, "TextBox1").Text = "Admin"
            Dialogs.Control(form, "TextBox2").Text = "nwadmin"
            ' Logged in as Admin, Button2 appends x to ALFKI's company name and Button3 then
            ' removes it, as the two database reads show.
            Dialogs.Click(form, "Button2")
            Assert.Equal("Alfreds Futterkistex", Scalar("MyNWTables.mdb", "SELECT CompanyName FROM Customers WHERE CustomerID = ?", "ALFKI"))
            Dialogs.Click(form, "Button3")
            Assert.Equal("Alfreds Futterkiste", Scalar("MyNWTables.mdb", "SELECT CompanyName FROM Customers WHERE CustomerID = ?", "ALFKI"))
            ' Only two boxes appear in all: Button2 shows none, and the second Button3 click
            ' announces removing x over Button2's connection.
            Assert.Equal({"No DataTable to update.", "Preparing to remove x with Connection from Add x"}, boxes.Shown)
        End Using
    End Sub
End Class

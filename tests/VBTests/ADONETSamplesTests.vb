Imports System.IO
Imports ADONETSamples

''' <summary>021: Form1's menu over the connection (Form2), run-time SQL (Form3, Form4) and dataset (Form5) demos.</summary>
Public Class ADONETSamplesTests
    ''' <summary>
    ''' This is the Access connection string Form2 should show. The stub connection resolves this
    ''' path from the current directory, with "c:" taken as a folder there and each name matched
    ''' without regard to case.
    ''' </summary>
    Private Const Jet As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=c:\Program Files\Microsoft Office\Office10\Samples\Northwind.mdb"

    ''' <summary>
    ''' The tests rely on this giving null when no customer has the ID.
    ''' </summary>
    Private Shared Function Name(ByVal customerId As String) As Object
        Return Scalar(Northwind, "SELECT CompanyName FROM Customers WHERE CustomerID = ?", customerId)
    End Function

    ''' <summary>Each box a Form2 button shows, as "title: text", after the login style given is picked.</summary>
    Private Shared Function Connect(ByVal button As String, Optional ByVal loginStyle As String = "RadioButton1") As String()
        ' The login style is checked before the click, so the button reads it. Zip pairs each
        ' box's title with its text in the order shown.
        Using boxes As New Dialogs(), form As New Form2()
            form.Show()
            CType(Dialogs.Control(form, loginStyle), RadioButton).Checked = True
            Dialogs.Click(form, button)
            Return boxes.Titles.Zip(boxes.Shown, Function(title, text) title & ": " & text).ToArray()
        End Using
    End Function

    <Fact>
    Public Sub EachMenuLinkHidesTheMenuWhileItsFormRunsAndIsMarkedVisitedAfter()
        Dim menu As New Form1()
        Dim menuShown As New List(Of Boolean)
        ' This runs while each linked form is up. It notes whether the menu is visible then, and
        ' closes the form so the link's handler can go on.
        Dim close As Action(Of Form) = Sub(form)
                                           menuShown.Add(menu.Visible)
                                           form.Close()
                                       End Sub
        Using boxes As New Dialogs(close, close, close, close)
            menu.Show()
            Assert.Equal({"Database Connections", "Dynamic Data Access", "Dynamic Data Manipulation", "DataAdapter and Dataset Objects"},
                         From n In {1, 2, 3, 4} Select Dialogs.Control(menu, "LinkLabel" & n).Text)
            ' Follow opens the link's form and returns only after the close action has shut it.
            ' The menu must be visible again and the link marked visited.
            For n As Integer = 1 To 4
                Dialogs.Follow(menu, "LinkLabel" & n)
                Assert.True(CType(Dialogs.Control(menu, "LinkLabel" & n), LinkLabel).LinkVisited)
                Assert.True(menu.Visible)
            Next
            ' The four forms open in link order, one per link, and the menu was hidden during each
            ' of them.
            Assert.Equal({"Form2", "Form3", "Form4", "Form5"}, boxes.Shown)
            Assert.Equal({False, False, False, False}, menuShown)
        End Using
        menu.Dispose()
    End Sub

    <Fact>
    Public Sub AccessNorthwindShowsTheOpenConnectionsPropertiesThenItsClosedState()
        Dim shown As String() = Connect("Button1")
        ' Timeout 15 is the stub's default when the string has no Connect Timeout. Database is
        ' empty because the Jet string has no Initial Catalog. ServerVersion is SQLite's, so only
        ' the text around it is fixed.
        Assert.StartsWith("After Open: ConnectionString = " & Jet & vbCr & "ConnectionTimeout = 15" & vbCr & "Database = " & vbCr &
                          "DataSource = c:\Program Files\Microsoft Office\Office10\Samples\Northwind.mdb" & vbCr &
                          "Provider = Microsoft.Jet.OLEDB.4.0" & vbCr & "ServerVersion = ", shown(0))
        Assert.EndsWith(vbCr & "State = Open", shown(0))
        ' There are exactly two boxes, the second shown after Close.
        Assert.Equal({shown(0), "After Close: State = Closed"}, shown)
    End Sub

    <Fact>
    Public Sub SqlNorthwindOpensWithEachLoginStyle()
        ' Each pair is a radio button and the connection-string tail it must produce. In the stub,
        ' SSPI is let in without a check, while SampleUser must be in the Logins table of
        ' localhost\Northwind.mdf.
        For Each style As String() In {({"RadioButton1", "Integrated Security=SSPI;"}), ({"RadioButton2", "User ID=SampleUser;Password=YOUR_PASSWORD"})}
            Dim shown As String() = Connect("Button2", style(0))
            Assert.StartsWith("After Open: ConnectionString = Provider=SQLOLEDB;Data Source=localhost;Initial Catalog=Northwind;" & style(1) & vbCr &
                              "ConnectionTimeout = 15" & vbCr & "Database = Northwind" & vbCr & "DataSource = localhost" & vbCr & "Provider = SQLOLEDB" & vbCr, shown(0))
            Assert.EndsWith(vbCr & "State = Open", shown(0))
            Assert.Equal({shown(0), "After Close: State = Closed"}, shown)
        Next
    End Sub

    <Fact>
    Public Sub HereOrThereOpensTheOffice10FileAfterTheOfficeOneFailsAndSaysWhenBothFail()
        ' With the file in place, only the Finally box shows, with the connection open.
        Assert.Equal({"From Finally: State = Open"}, Connect("Button3"))
        ' With the Northwind file moved away, the fallback path fails as well. The boxes must then
        ' come in order: nested Catch, close, Finally, and the closing message.
        File.Move(Northwind, Northwind & ".away")
        Try
            Assert.Equal({"From nested Catch: Wasn't able to connect.  Make sure the database file is available and you have a connection string pointing at it.",
                          "After Close: State = Closed", "From Finally: State = Closed", "ADONETSamples: Not able to close at this time."}, Connect("Button3"))
        Finally
            ' The Finally puts the file back even if an assertion failed, so later tests still
            ' find the database.
            File.Move(Northwind & ".away", Northwind)
        End Try
    End Sub

    <Fact>
    Public Sub DynamicDataAccessListsTheCustomersOfTheCountryTypedInAnyCaseOrAllWhenBlank()
        Dialogs.Open(Of Form1)("LinkLabel2",
            Sub(form)
                Dim list As ListBox = CType(Dialogs.Control(form, "ListBox1"), ListBox)
                ' The lower-case "germany" still lists the German customers, so the country
                ' matches without regard to case. Each item is "ID, company".
                Dialogs.Control(form, "TextBox1").Text = "germany"
                Dialogs.Click(form, "Button1")
                Assert.Equal({"ALFKI, Alfreds Futterkiste", "OTTIK, Ottilies Kaseladen", "TOMSP, Toms Spezialitaten"}, list.Items.Cast(Of String))
                ' A blank country lists every customer, checked against the table's own count.
                Dialogs.Control(form, "TextBox1").Text = ""
                Dialogs.Click(form, "Button1")
                Assert.Equal(CLng(Scalar(Northwind, "SELECT COUNT(*) FROM Customers")), list.Items.Count)
            End Sub)
    End Sub

    <Fact>
    Public Sub DynamicDataManipulationInsertsUpdatesAndDeletesTheCustomerTyped()
        ' The Finally deletes DYNAM even when an assertion fails, so a rerun can insert it again.
        Try
            Dim shown As List(Of String) = Dialogs.Open(Of Form1)("LinkLabel3",
                Sub(form)
                    Dim list As ListBox = CType(Dialogs.Control(form, "ListBox1"), ListBox)
                    Dialogs.Control(form, "TextBox1").Text = "DYNAM"
                    Dialogs.Control(form, "TextBox2").Text = "Dynamic Traders"
                    Dialogs.Click(form, "Button1")
                    Assert.Equal("Dynamic Traders", Name("DYNAM"))
                    Assert.Equal("DYNAM, Dynamic Traders", list.SelectedItem)
                    Dialogs.Control(form, "TextBox2").Text = "Dynamic Traders Ltd"
                    Dialogs.Click(form, "Button2")
                    Assert.Equal("Dynamic Traders Ltd", Name("DYNAM"))
                    Assert.Equal("DYNAM, Dynamic Traders Ltd", list.SelectedItem)
                    ' The first delete removes the row and clears the selection. The second finds
                    ' no row, which gives the final "0 row(s) affected" box.
                    Dialogs.Click(form, "Button3")
                    Assert.Null(Name("DYNAM"))
                    Assert.Equal(-1, list.SelectedIndex)
                    Dialogs.Click(form, "Button3")
                End Sub)
            ' The first entry is the form the link opened. Then comes one box per statement, its
            ' SQL and affected count split by vbCr.
            Assert.Equal({"Form4", "INSERT INTO Customers (CustomerID, CompanyName) VALUES (?, ?)" & vbCr & "1 row(s) affected.",
                          "UPDATE Customers SET CompanyName = ? WHERE CustomerID = ?" & vbCr & "1 row(s) affected.",
                          "DELETE FROM Customers WHERE CustomerID = ?" & vbCr & "1 row(s) affected.",
                          "DELETE FROM Customers WHERE CustomerID = ?" & vbCr & "0 row(s) affected."}, shown)
        Finally
            Scalar(Northwind, "DELETE FROM Customers WHERE CustomerID = ?", "DYNAM")
        End Try
    End Sub

    <Fact>
    Public Sub ShowDas1GivesTheTableNameItsColumnsAndKeyThenTheRowsInBoxesOf35()
        ' This copies every customer under a five-character ID of its first four characters plus
        ' "9", so ALFKI gives ALFK9. The rows then fill more than one box of 35.
        Scalar(Northwind, "INSERT INTO Customers (CustomerID, CompanyName) SELECT substr(CustomerID, 1, 4) || ?, CompanyName FROM Customers", "9")
        Try
            Using boxes As New Dialogs(), form As New Form5()
                form.Show()
                Dialogs.Click(form, "Button1")
                Assert.Equal("First table in the dataset has the name CustomerIDsNames.", boxes.Shown(0))
                Assert.Equal("DataTable columns and data types" & vbCr & "CustomerID, System.String" & vbCr & "CompanyName, System.String" & vbCr & vbCr &
                             "Primary key columns and data types" & vbCr & "CustomerID, System.String" & vbCr, boxes.Shown(1))
                Dim rows As Integer = CInt(Scalar(Northwind, "SELECT COUNT(*) FROM Customers"))
                ' Each row ends in vbCr, so the split count is the number of rows in a box.
                ' Exactly two boxes are expected, 35 rows and then the rest, so the table must
                ' hold 36 to 70 rows after the insert.
                Assert.Equal({35, rows - 35}, From box In boxes.Shown.Skip(2) Select box.Split(CChar(vbCr)).Length - 1)
                Assert.StartsWith("ALFKI, Alfreds Futterkiste" & vbCr, boxes.Shown(2))
                ' Titles(3) belongs to the second box of rows.
                Assert.Equal("Column values in groups of 35 rows or less", boxes.Titles(3))
            End Using
        Finally
            ' Four underscores and a 9 match the five-character IDs the insert made.
            Scalar(Northwind, "DELETE FROM Customers WHERE CustomerID LIKE ?", "____9")
        End Try
    End Sub

    ''' <summary>Buttons 2 to 5 work through das1, 6 to 9 through Dataset11; each marks ALFKI with its own letter.</summary>
    <Theory>
    <InlineData(2, "x")>
    <InlineData(6, "y")>
    Public Sub InsertDeleteModifyAndRestoreRowChangeTheDatabase(ByVal insertButton As Integer, ByVal marker As String)
        ' ALFKI's name is kept so the Finally can restore it after the modify step.
        Dim alfki As Object = Name("ALFKI")
        Using form As New Form5()
            form.Show()
            Try
                ' & binds looser than +, so for insertButton 2 the clicks are Button2 to Button5,
                ' and for 6 they are Button6 to Button9.
                Dialogs.Click(form, "Button" & insertButton)
                Assert.Equal("SampleCompany.example", Name("MYCOM"))
                ' The next button deletes the MYCOM row the insert added.
                Dialogs.Click(form, "Button" & insertButton + 1)
                Assert.Null(Name("MYCOM"))
                ' The modify button appends the marker to ALFKI's company name, and the button
                ' after it restores the old name.
                Dialogs.Click(form, "Button" & insertButton + 2)
                Assert.Equal(alfki & marker, Name("ALFKI"))
                Dialogs.Click(form, "Button" & insertButton + 3)
                Assert.Equal(alfki, Name("ALFKI"))
            Finally
                ' Cleanup runs even on failure, so MYCOM is gone and ALFKI has its first name
                ' again for the other tests.
                Scalar(Northwind, "DELETE FROM Customers WHERE CustomerID = ?", "MYCOM")
                Scalar(Northwind, "UPDATE Customers SET CompanyName = ? WHERE CustomerID = ?", alfki, "ALFKI")
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ConcurrencyFixDropsDas1sDeleteOfTheRowThatDataset11Deleted()
        Using form As New Form5()
            form.Show()
            Try
                Dialogs.Click(form, "Button2")
                ' Dataset11 deletes the MYCOM row behind das1's back, so das1 still holds it.
                Dialogs.Click(form, "Button7")
                Assert.Null(Name("MYCOM"))
                ' das1's delete then affects no row, and the data adapter's Update reports that as
                ' DBConcurrencyException.
                Assert.Throws(Of DBConcurrencyException)(Sub() Dialogs.Click(form, "Button3"))
                ' Once Button10 drops das1's stale delete, das1 can insert MYCOM again.
                Dialogs.Click(form, "Button10")
                Dialogs.Click(form, "Button2")
                Assert.Equal("SampleCompany.example", Name("MYCOM"))
            Finally
                Scalar(Northwind, "DELETE FROM Customers WHERE CustomerID = ?", "MYCOM")
            End Try
        End Using
    End Sub
End Class

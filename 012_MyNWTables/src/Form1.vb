Imports System.Data.OleDb

''' <summary>
''' The three buttons share one connection. Show scalar and Add x build it from the current text
''' boxes; Remove x reuses the connection, adapter and dataset of the last Add x.
''' </summary>
Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    'This macro should also work with NWind.mdb by changing the line setting cnn1 below 
    'to a connection to the NWind database and, if working with NWind, get rid of the 
    'sections setting, checking, and resetting the MyNWTables.mdw workgroup database 
    'information file.
    'Database to use for MyNWTables.mdb.  NWind.mdb doesn't have users and permissions.
    Dim cnn1 As OleDbConnection = New OleDbConnection
    ''' <summary>
    ''' das1 and dap1 live as long as the form. Add x and Remove x depend on them keeping their
    ''' state between clicks.
    ''' </summary>
    Dim dap1 As OleDbDataAdapter = New OleDbDataAdapter
    Dim das1 As DataSet = New DataSet

#Region " Work with the application" '===================================

    ''' <summary> Form load event procedure </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Just setting up the form for later actions.
        Label1.Text = "User ID"
        Label2.Text = "Password"
        Label1.TextAlign = ContentAlignment.BottomLeft
        Label2.TextAlign = ContentAlignment.BottomLeft
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox2.PasswordChar = "*"
        Button1.Text = "Show scalar"
        Button2.Text = "Add x"
        Button3.Text = "Remove x"

    End Sub

    ''' <summary> Summary description for Button1_Click </summary>
    ''' <remarks> Pressing the Button1 button will display a number which is the 
    ''' number of categories in the Categories table for the database just opened. </remarks>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click

        'Accepts a UserID and Password input by a user and sends them to a procedure 
        'which will generate a connection string and then generate a new OleDbConnection 
        'object.
        '------------------------------------------------------------------------------------
        cnn1 = ConnectToMyNWTables(TextBox1.Text, TextBox2.Text)
        'Objective is to open the class OleDbConnection.ConnectionString property and see 
        'that it works. And the dialog part of the cnn1.Open line in the Try block below. 
        '------------------------------------------------------------------------------------
        MsgBox(cnn1.ConnectionString)

        'Will get a number that will be used locally and then brought into the .Som file.
        '------------------------------------------------------------------------------------

        'Open the connection.
        Try
            ' Wrong credentials or a missing workgroup file show up here, not when the string is
            ' built.
            cnn1.Open()
        Catch ex As Exception
            MsgBox(ex.Message, , "Error message from Open method")
            Exit Sub
        End Try

        'Command object to count rows in a table.
        Dim cmd1 As New OleDbCommand
        cmd1.Connection = cnn1
        cmd1.CommandText = "SELECT Count(CategoryID) FROM Categories"

        'Note: In the .Som file, the following number will be passed as an argument to 
        'the ReturnAScalar method.
        'Will hold the number of rows.
        Dim numRows As Integer

        Try
            ' ExecuteScalar returns an Object, and the count is converted to Integer implicitly.
            numRows = cmd1.ExecuteScalar
        Catch ex As Exception
            MsgBox(ex.Message, , "Error message from ExecuteScalar method")
            cnn1.Close()
            Exit Sub
        End Try

        MsgBox("The number of categories is " & numRows.ToString & ".")

        'Close the connection.
        cnn1.Close()
    End Sub

    ''' <summary> Summary description for Button2_Click </summary>
    ''' <remarks> Pressing the Button2 button will add an "x" to the company name 
    ''' column of the ALFKI row in the CustomerIDsNames DataTable, then
    ''' return this information to the Customers tables of ConApp and NWind.Som. </remarks>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click

        'The ConnectForUpdate function returns -1 when it fails to fill the DataSet.
        If ConnectForUpdate() = -1 Then
            ' After a failed fill, das1 may still hold rows from an earlier successful fill.
            Exit Sub
        End If

        'How to update a row.
        Dim dr As DataRow = das1.Tables(0).Rows.Find("ALFKI")

        ' Find works only because ConnectForUpdate set CustomerID as the primary key. Column 1 is
        ' CompanyName, following the SELECT order.
        dr(1) &= "x"

        ' Update runs UpdateCommand only for rows marked Modified. Its WHERE takes the Original
        ' CustomerID, so the row still matches even though CustomerID is also written back.
        Try
            'Send back changes to the tables of ConApp and NWind.
            dap1.Update(das1, "CustomerIDsNames")
        Catch ex As Exception
            MsgBox(ex.Message, , "Error message from Update method")
        End Try

    End Sub

    ''' <summary> Summary description for Button3_Click </summary>
    ''' <remarks> Pressing the Button3 button will remove one character from the end of 
    ''' the company name column of the ALFKI row in the 
    ''' CustomerIDsNames DataTable, then return this information to the Customers 
    ''' tables of ConApp and NWind.Som. </remarks>
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click

        ' Remove x does not reconnect. It reuses the rows, adapter and connection from the last
        ' Add x, so anything typed into the boxes since then is ignored.
        If das1.Tables.Count <= 0 Then
            MsgBox("No DataTable to update.", MsgBoxStyle.Exclamation, _
            "Missing DataTable message")
            Exit Sub
        End If

        MsgBox("Preparing to remove x with Connection from Add x", MsgBoxStyle.Information, _
        "Message from Remove x")

        'How to update a row.
        Dim dr As DataRow = das1.Tables(0).Rows.Find("ALFKI")

        'Get the length of the company name field of the row, minus one, then create 
        'a substring from position 1 of that length.  The result will be the original 
        'string minus the last character in the field.
        Dim VarLength As Integer = Len(dr(1)) - 1

        ' Any last character is cut, not only an "x". For example, "Acmex" has length 5, VarLength
        ' is 4, and Mid gives "Acme". An empty name gives -1, which Mid rejects with an exception
        ' outside the Try.
        dr(1) = Mid(dr(1), 1, VarLength)

        Try
            'Send back changes to the tables in ConApp and NWind.
            dap1.Update(das1, "CustomerIDsNames")
        Catch ex As Exception
            MsgBox(ex.Message, , "Error message from Update method")
        End Try

    End Sub

#End Region


#Region " Subs and Functions" '=========================================================

    ''' <summary> Given a valid User ID and Password, a valid connection string is 
    ''' generated which is then used to generate an OleDbConnection object. </summary>
    Public Function ConnectToMyNWTables(ByVal inID As String, ByVal inPW As String) As OleDbConnection

        ' These checks only warn. The connection is still built and returned, and blank
        ' credentials fail later at Open.
        If inID = "" Then
            MsgBox("Input a UserID please.", MsgBoxStyle.Exclamation, "Input error message")
        End If
        If inPW = "" Then
            MsgBox("Input a Password please.", MsgBoxStyle.Exclamation, "Input error message")
        End If

        'A string giving the UserID and Password.
        Dim cs1 As String

        'Build connection string.  This is in the Microsoft book's Sample Chapters file as 
        'an example of a problem too long for one line.
        cs1 = "Provider = Microsoft.Jet.OLEDB.4.0;"
        ' Both files are named without a folder, so they are found relative to the process's
        ' current directory.
        cs1 &= "Jet OLEDB:System database=MyNWTables.mdw;"
        cs1 &= "Data Source = MyNWTables.mdb;"
        cs1 &= "User ID=" & inID & ";Password=" & inPW

        'Set the connection string - synonym is ConnectionString.
        Dim cnnACL As New OleDbConnection
        cnnACL.ConnectionString = cs1
        'Return the connection object defined by cnnACL.
        Return cnnACL

    End Function

    ''' <summary> Summary description for ConnectForUpdate.  </summary>
    ''' <remarks> Function connects to the MyNWTables.mdb or the NWind.mdb database and 
    ''' fills a DataTable from the Customers table.  Returns -1 if the fill fails. </remarks>
    Public Function ConnectForUpdate() As Integer

        'Accepts a UserID and Password input by a user and sends them to a procedure 
        'which will generate a connection string and then generate a new OleDbConnection 
        'object that will be assigned to the cnn1 OleDbConnection object
        '------------------------------------------------------------------------------------
        cnn1 = ConnectToMyNWTables(TextBox1.Text, TextBox2.Text)

        'Set the data adapter's SelectCommand object property.
        dap1.SelectCommand = New OleDbCommand( _
        "SELECT CustomerID, CompanyName FROM Customers", cnn1)

        'Set the SQL statement for the UpdateCommand property - set the CustomerID 
        'and CompanyName field values where a row's CustomerID value is equal to 
        'a specified value.
        dap1.UpdateCommand = New OleDbCommand( _
        "Update Customers SET CustomerID = ?, CompanyName = ? WHERE CustomerID = ?", cnn1)

        'Set the OleDbParameterCollection.Add method's arguments for @CustomerID.
        dap1.UpdateCommand.Parameters.Add("@CustomerID", OleDbType.Char, 5, _
        "CustomerID")
        'Set the OleDbParameterCollection.Add method's arguments for @CompanyName.
        dap1.UpdateCommand.Parameters.Add("@CompanyName", OleDbType.VarChar, 40, _
        "CompanyName")
        'Set the OleDbParameterCollection.Add method's arguments for @oldCustomerID.
        dap1.UpdateCommand.Parameters.Add("@oldCustomerID", OleDbType.Char, 5, _
        "CustomerID").SourceVersion = DataRowVersion.Original

        'Fill the DataSet.
        Try
            ' Fill opens and closes cnn1 itself. On the first call the table has no key yet, so
            ' rows are appended; later calls refresh rows by the key set below instead of
            ' duplicating them.
            dap1.Fill(das1, "CustomerIDsNames")
        Catch ex As Exception
            MsgBox(ex.Message, , "Error message from Fill method")
            ' This is the only failure value. On success the function reaches its end without a
            ' Return and yields 0.
            Return -1
        End Try

        'Set the primary key of the table.
        das1.Tables(0).PrimaryKey = New DataColumn() {das1.Tables(0).Columns("CustomerID")}

    End Function

#End Region


End Class 'End of Form1 class

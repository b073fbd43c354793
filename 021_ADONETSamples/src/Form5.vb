Imports System.Data.OleDb
''' <summary>
''' Buttons 2 to 5 and 10 work on das1, and Buttons 6 to 9 work on the typed Dataset11. One adapter
''' and its commands serve both.
''' </summary>
Public Class Form5
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    'Global declarations
    Dim dap1 As New OleDb.OleDbDataAdapter
    ''' <summary>
    ''' das1 is filled only once, at load. Later database changes made through Dataset11 are not
    ''' seen here, which can make das1 updates hit rows that are already gone.
    ''' </summary>
    Dim das1 As New DataSet


    Private Sub Form5_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Establish the OleDbConnection object and 
        'OleDbCommand objects for the OleDbDataAdapter.
        Dim dbconn As New OleDb.OleDbConnection _
            ("Provider=Microsoft.Jet.OLEDB.4.0;" _
            & "Data Source=c:\Program Files\Microsoft Office\Office10\Samples\Northwind.mdb")
        dap1.SelectCommand = New OleDb.OleDbCommand _
             ("SELECT CustomerID, CompanyName FROM Customers", dbconn)
        dap1.InsertCommand = New OleDb.OleDbCommand _
            ("INSERT INTO Customers (CustomerID, CompanyName) VALUES (?, ?)", dbconn)
        dap1.UpdateCommand = New OleDb.OleDbCommand _
            ("Update Customers SET CustomerID = ?, CompanyName = ? WHERE CustomerID = ?", dbconn)
        dap1.DeleteCommand = New OleDb.OleDbCommand _
            ("DELETE FROM Customers WHERE CustomerID = ?", dbconn)

        'Edit the InsertCommand, UpdateCommand and DeleteCommand  
        'of the OleDbDataAdapter
        dap1.InsertCommand.Parameters.Add _
            ("@CustomerID", OleDbType.LongVarWChar, 5, "CustomerID")
        dap1.InsertCommand.Parameters.Add _
            ("@CompanyName", OleDbType.LongVarWChar, 40, "CompanyName")
        ' OLE DB binds parameters by position, not by name, so each Add must follow the order of
        ' the ? marks in its command text.
        dap1.UpdateCommand.Parameters.Add _
                ("@CustomerID", OleDbType.LongVarWChar, 5, "CustomerID")
        dap1.UpdateCommand.Parameters.Add _
            ("@CompanyName", OleDbType.LongVarWChar, 40, "CompanyName")
        ' The Original version makes the WHERE clause match the key as it was fetched, so a row
        ' whose CustomerID was edited in memory still finds its database row.
        dap1.UpdateCommand.Parameters.Add _
    ("@oldCustomerID", OleDbType.LongVarWChar, 5, "CustomerID").SourceVersion = DataRowVersion.Original
        dap1.DeleteCommand.Parameters.Add _
            ("@oldCustomerID", OleDbType.LongVarWChar, 5, "CustomerID").SourceVersion = DataRowVersion.Original

        'Fill the Customers table and 
        'set its primary key constraint.  
        dap1.Fill(das1, "CustomerIDsNames")
        ' Fill does not copy the key, and Rows.Find throws unless the table has a primary key, so
        ' this must come before any button that calls Find.
        das1.Tables(0).PrimaryKey = New DataColumn() _
            {das1.Tables(0).Columns("CustomerID")}

        'Set button text.
        Button1.Text = "Show das1"
        Button2.Text = "Insert row (c)"
        Button3.Text = "Delete row (c)"
        Button4.Text = "Modify row (c)"
        Button5.Text = "Restore row (c)"
        Button6.Text = "Insert row (g)"
        Button7.Text = "Delete row (g)"
        Button8.Text = "Modify row (g)"
        Button9.Text = "Restore row (g)"
        Button10.Text = "Concurrency Fix"

        'Size all of the buttons the same as Button1
        Button1.Size = New Size(100, Button1.Height)
        Button2.Size = New Size(Button1.Width, Button1.Height)
        Button3.Size = New Size(Button1.Width, Button1.Height)
        Button4.Size = New Size(Button1.Width, Button1.Height)
        Button5.Size = New Size(Button1.Width, Button1.Height)
        Button6.Size = New Size(Button1.Width, Button1.Height)
        Button7.Size = New Size(Button1.Width, Button1.Height)
        Button8.Size = New Size(Button1.Width, Button1.Height)
        Button9.Size = New Size(Button1.Width, Button1.Height)
        Button10.Size = New Size(Button1.Width, Button1.Height)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'Return the table name of the first table 
        'in das1.Tables.
        MsgBox("First table in the dataset has the name " & _
            das1.Tables("CustomerIDsNames").TableName _
            & ".", , "Dataset metadata")

        'Return the columns names, data types,
        'and primary key datatypes of the first table 
        'in das1.Tables.
        Dim dtcolCustomerIDsNames As DataColumn
        Dim colCustomerIDsNamesPrimaryKey() As DataColumn = _
            das1.Tables(0).PrimaryKey
        Dim strColsTypesAndKey As String = _
            "DataTable columns and data types" & vbCr
        For Each dtcolCustomerIDsNames In das1.Tables(0).Columns
            strColsTypesAndKey += dtcolCustomerIDsNames.ColumnName + ", " _
                + dtcolCustomerIDsNames.DataType.ToString & vbCr
        Next
        strColsTypesAndKey += vbCr & "Primary key columns and data types" & vbCr
        For Each dtcolCustomerIDsNames In colCustomerIDsNamesPrimaryKey
            strColsTypesAndKey += dtcolCustomerIDsNames.ColumnName + ", " _
                + dtcolCustomerIDsNames.DataType.ToString & vbCr
        Next
        MsgBox(strColsTypesAndKey, , "DataTable metadata")

        'Loop through rows of the Customers table
        'and return the values of the CustomerID,
        'CompanyName columns.  
        Dim dtrowCustomerIDsNames As DataRow
        Dim pagesize As Integer = 35
        Dim rc As Integer
        Dim str As String = ""
        For Each dtrowCustomerIDsNames In _
        das1.Tables("CustomerIDsNames").Rows
            str = str & dtrowCustomerIDsNames("CustomerID") _
                & ", " & dtrowCustomerIDsNames("CompanyName") & vbCr
            rc += 1
            ' This flushes a message box every 35 rows. For example, 80 rows give boxes of 35, 35
            ' and 10.
            If rc - pagesize = 0 Then
                DisplayIDsandNames(str, pagesize)
                str = ""
                rc = 0
            End If
        Next
        ' A nonzero count converts to True, so only a partial last page is shown. An empty table
        ' shows no row box.
        If rc Then DisplayIDsandNames(str, pagesize)
    End Sub

    'Displays groups of table rows in
    'message boxes of length intPageSize.
    Sub DisplayIDsandNames(ByVal str1 As String, _
        ByVal intPageSize As Integer)
        MsgBox(str1, , "Column values in groups of " _
             & intPageSize.ToString & " rows or less")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles Button2.Click
        Dim dtrowCustomerIDsNames As DataRow

        'Add the sample company to das1.Tables(0).  
        dtrowCustomerIDsNames = _
            das1.Tables("CustomerIDsNames").NewRow
        dtrowCustomerIDsNames("CustomerID") = "MYCOM"
        dtrowCustomerIDsNames("CompanyName") = _
            "SampleCompany.example"
        ' MYCOM must not already be in the table. A second insert without a delete breaks the
        ' primary key and throws.
        das1.Tables("CustomerIDsNames").Rows.Add _
            (dtrowCustomerIDsNames)
        ' Update sends only rows whose state is Added, Modified or Deleted, so here only the new
        ' row is sent.
        dap1.Update(das1, "CustomerIDsNames")
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles Button3.Click
        'Delete the sample company row 
        'only if it exists.
        Dim dtrowCustomerIDsNames As DataRow
        dtrowCustomerIDsNames = das1.Tables(0). _
            Rows.Find("MYCOM")
        If Not dtrowCustomerIDsNames Is Nothing Then
            das1.Tables(0).Rows.Find("MYCOM").Delete()
        End If
        ' If MYCOM was not found, nothing is pending and Update sends no command.
        dap1.Update(das1, "CustomerIDsNames")
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles Button4.Click
        'Modify the CompanyName of the
        'customer with a CustomerID of "ALFKI".
        Dim dtrowCustomerIDsNames As DataRow
        ' Find returns Nothing when ALFKI is absent, so this line assumes that customer exists.
        dtrowCustomerIDsNames = das1.Tables(0). _
            Rows.Find("ALFKI")
        dtrowCustomerIDsNames(1) &= "x"
        dap1.Update(das1, "CustomerIDsNames")
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles Button5.Click
        'Remove the "x" from the end of the
        'CompanyName of the customer with a 
        'CustomerID of "ALFKI".
        Dim dtrowCustomerIDsNames As DataRow
        Dim intNewLength As Integer
        dtrowCustomerIDsNames = das1.Tables(0). _
            Rows.Find("ALFKI")
        ' The last character is removed whatever it is. For example, a 10-character name keeps 9.
        ' An empty name gives a length of -1, which Mid rejects.
        intNewLength = Len(dtrowCustomerIDsNames(1)) - 1
        dtrowCustomerIDsNames(1) = _
            Mid(dtrowCustomerIDsNames(1), 1, intNewLength)
        dap1.Update(das1, "CustomerIDsNames")
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles Button6.Click
        ' Each typed-dataset button refills from the database before changing a row, unlike das1.
        dap1.Fill(Dataset11, "Customers")
        'Add the sample company to Dataset11.Tables("Customers"). 
        Dim dtrowCustomerIDsNamesGroup As DataRow
        dtrowCustomerIDsNamesGroup = _
            Dataset11.Tables("Customers").NewRow
        dtrowCustomerIDsNamesGroup("CustomerID") = "MYCOM"
        dtrowCustomerIDsNamesGroup("CompanyName") = _
            "SampleCompany.example"
        Dataset11.Tables("Customers").Rows.Add _
           (dtrowCustomerIDsNamesGroup)
        dap1.Update(Dataset11, "Customers")
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles Button7.Click
        dap1.Fill(Dataset11, "Customers")
        'Delete the sample company row only if it exists.
        Dim dtrowCustomerIDsNamesGroup As DataRow
        ' Find here relies on the primary key defined by the Dataset1 table schema. Tables(0) is
        ' assumed to be the Customers table.
        dtrowCustomerIDsNamesGroup = _
            Dataset11.Tables(0).Rows.Find("MYCOM")
        If Not dtrowCustomerIDsNamesGroup Is Nothing Then
            Dataset11.Tables(0).Rows.Find("MYCOM").Delete()
        End If
        dap1.Update(Dataset11, "Customers")
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles Button8.Click
        dap1.Fill(Dataset11, "Customers")
        'Modify the CompanyName of the
        'customer with a CustomerID of "ALFKI".
        Dim dtrowCustomerIDsNamesGroup As DataRow
        dtrowCustomerIDsNamesGroup = Dataset11.Tables(0). _
            Rows.Find("ALFKI")
        ' The "y" marker tells changes made here apart from the "x" added through das1.
        dtrowCustomerIDsNamesGroup(1) &= "y"
        dap1.Update(Dataset11, "Customers")
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles Button9.Click
        dap1.Fill(Dataset11, "Customers")
        'Remove the "y" from the end of the
        'CompanyName of the customer with a 
        'CustomerID of "ALFKI".
        Dim dtrowCustomerIDsNamesGroup As DataRow
        Dim intNewLength As Integer
        dtrowCustomerIDsNamesGroup = Dataset11.Tables(0). _
            Rows.Find("ALFKI")
        intNewLength = Len(dtrowCustomerIDsNamesGroup(1)) - 1
        dtrowCustomerIDsNamesGroup(1) = _
            Mid(dtrowCustomerIDsNamesGroup(1), 1, intNewLength)
        dap1.Update(Dataset11, "Customers")

    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles Button10.Click
        'Delete the sample company row only if it exists.
        Dim dtrowCustomerIDsNames As DataRow
        dtrowCustomerIDsNames = _
            das1.Tables(0).Rows.Find("MYCOM")
        If Not dtrowCustomerIDsNames Is Nothing Then
            das1.Tables(0).Rows.Find("MYCOM").Delete()
        End If

        ' A DBConcurrencyException is raised when the DELETE affects zero rows, such as when MYCOM
        ' was already removed through Button7.
        Try
            ' AcceptChanges drops the deleted row and marks every other pending change in the
            ' table as Unchanged, so none of them is sent on the next Update.
            dap1.Update(das1, "CustomerIDsNames")
        Catch receivedException As DBConcurrencyException
            'Accept the primary key values of 
            'all the rows updated.
            das1.Tables(0).AcceptChanges()
        End Try
    End Sub

End Class

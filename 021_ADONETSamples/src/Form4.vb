Imports System.Data.OleDb
''' <summary>
''' Dynamic data manipulation: each button builds an INSERT, UPDATE or DELETE for the customer typed
''' in at run time, with the values as parameters, runs it and shows what changed.
''' </summary>
Public Class Form4

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Dim cnString As String = "Provider=Microsoft.Jet.OLEDB.4.0;" _
        & "Data Source=c:\Program Files\Microsoft Office\Office10\Samples\Northwind.mdb"

    Private Sub Form4_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Label1.Text = "CustomerID"
        Me.Label2.Text = "CompanyName"
        Me.TextBox1.Text = ""
        Me.TextBox2.Text = ""
        Me.Button1.Text = "Insert"
        Me.Button2.Text = "Update"
        Me.Button3.Text = "Delete"
        ShowCustomers()
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        RunCommand("INSERT INTO Customers (CustomerID, CompanyName) VALUES (?, ?)", TextBox1.Text, TextBox2.Text)
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        RunCommand("UPDATE Customers SET CompanyName = ? WHERE CustomerID = ?", TextBox2.Text, TextBox1.Text)
    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        RunCommand("DELETE FROM Customers WHERE CustomerID = ?", TextBox1.Text)
    End Sub

    'Runs the command with its ? marks taking the values in order, then lists the
    'customers again with the one typed in selected and tells how many rows changed.
    Sub RunCommand(ByVal strSQL As String, ByVal ParamArray values() As String)
        Dim cn As New OleDbConnection(cnString)
        Dim cmd As New OleDbCommand(strSQL, cn)
        Dim strValue As String
        For Each strValue In values
            cmd.Parameters.Add("@p" & cmd.Parameters.Count, OleDbType.VarWChar, 40).Value = strValue
        Next
        cn.Open()
        Dim intRows As Integer = cmd.ExecuteNonQuery()
        cn.Close()
        ShowCustomers()
        MsgBox(strSQL & vbCr & intRows & " row(s) affected.", , "Dynamic Data Manipulation")
    End Sub

    Sub ShowCustomers()
        Dim dtbCustomers As New DataTable
        Dim dap1 As New OleDbDataAdapter("SELECT CustomerID, CompanyName FROM Customers", cnString)
        dap1.Fill(dtbCustomers)

        Dim drwCustomer As DataRow
        ListBox1.Items.Clear()
        For Each drwCustomer In dtbCustomers.Rows
            ListBox1.Items.Add(drwCustomer("CustomerID") & ", " & drwCustomer("CompanyName"))
        Next
        ListBox1.SelectedIndex = ListBox1.FindString(TextBox1.Text & ", ")
    End Sub

End Class

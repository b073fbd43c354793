Imports System.Data.OleDb
''' <summary>
''' Dynamic data access: the query is built at run time from the country typed in (no WHERE clause
''' when it is blank), and the rows it returns are listed.
''' </summary>
Public Class Form3

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub Form3_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Label1.Text = "Country (blank for all)"
        Me.TextBox1.Text = ""
        Me.Button1.Text = "Run Query"
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim cn As New OleDbConnection _
            ("Provider=Microsoft.Jet.OLEDB.4.0;" _
            & "Data Source=c:\Program Files\Microsoft Office\Office10\Samples\Northwind.mdb")
        Dim strSQL As String = "SELECT CustomerID, CompanyName FROM Customers"
        If TextBox1.Text <> "" Then strSQL &= " WHERE Country = ?"
        Dim cmd As New OleDbCommand(strSQL, cn)
        If TextBox1.Text <> "" Then cmd.Parameters.Add("@Country", OleDbType.VarWChar, 15).Value = TextBox1.Text

        'Fill opens and closes the connection.
        Dim dtbCustomers As New DataTable
        Dim dap1 As New OleDbDataAdapter(cmd)
        dap1.Fill(dtbCustomers)

        Dim drwCustomer As DataRow
        ListBox1.Items.Clear()
        For Each drwCustomer In dtbCustomers.Rows
            ListBox1.Items.Add(drwCustomer("CustomerID") & ", " & drwCustomer("CompanyName"))
        Next
    End Sub

End Class

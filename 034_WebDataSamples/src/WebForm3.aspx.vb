' An ASP.NET page that shows the VBDotNetShippers table of an Access database in a data grid and
' lets the user look up, delete, update and insert shippers by the ID typed in TextBox1. Each
' request sets the connection string in Page_Load and calls Refresh, which fills the page's
' DataSet and binds the grid. The button handlers then read that DataSet, or run
' positional-parameter SQL through RunSQLString and rebuild the grid with ClearAllAndRefresh.
' Delete and update first check the ID with IsThere. The shared connection is opened and closed
' around each command.
Imports System.Data.OleDb

Public Class WebForm3
    Inherits System.Web.UI.Page

    Protected WithEvents TextBox1 As System.Web.UI.WebControls.TextBox
    Protected WithEvents Button2 As System.Web.UI.WebControls.Button
    Protected WithEvents Button3 As System.Web.UI.WebControls.Button
    Protected WithEvents Button1 As System.Web.UI.WebControls.Button
    Protected WithEvents DataGrid1 As System.Web.UI.WebControls.DataGrid
    Dim cnn1 As New OleDbConnection
    Dim dap1 As New OleDbDataAdapter
    ''' <summary>
    ''' Created anew for every request, so it holds only the rows that Refresh loaded during this
    ''' request.
    ''' </summary>
    Dim das1 As New DataSet

#Region " Web Form Designer Generated Code "

    'This call is required by the Web Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

    End Sub

    Private Sub Page_Init(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Init
        'CODEGEN: This method call is required by the Web Form Designer
        'Do not modify it using the code editor.
        InitializeComponent()
    End Sub

#End Region

    Protected WithEvents TextBox2 As System.Web.UI.WebControls.TextBox
    Protected WithEvents TextBox3 As System.Web.UI.WebControls.TextBox
    Protected WithEvents Button4 As System.Web.UI.WebControls.Button
    Protected WithEvents Button5 As System.Web.UI.WebControls.Button

    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Put user code to initialize the page here
        If Not IsPostBack Then
            Button1.Text = "Select"
            Button2.Text = "Delete"
            Button3.Text = "Update"
            Button4.Text = "Insert"
            Button5.Text = "Refresh"

            Button1.TabIndex = 2
            TextBox1.TabIndex = 1
            TextBox2.TabIndex = 3
            TextBox3.TabIndex = 4
            Button2.TabIndex = 5
            Button3.TabIndex = 6
            Button4.TabIndex = 7
            Button5.TabIndex = 8


        End If
        Dim cnStr1 As String = "Provider = Microsoft.Jet.OLEDB.4.0;"
        cnStr1 &= "Data Source = c:\Program Files\Microsoft Office\Office10\Samples\Northwind.mdb"
        cnn1.ConnectionString = cnStr1
        ' Runs on postbacks too, because Load fires before the button click handlers, so
        ' Button1_Click sees freshly loaded rows.
        Refresh()
    End Sub

    Sub Refresh()
        Dim cmd1 As New OleDbCommand
        With cmd1
            .Connection = cnn1
            .CommandText = "SELECT * FROM VBDotNetShippers"
        End With
        Dim dap1 As New OleDbDataAdapter(cmd1)
        ' Fill opens and closes the closed connection itself and adds rows to das1, which is why
        ' ClearAllAndRefresh clears it before calling this a second time in a request.
        dap1.Fill(das1, "VBDotNetShippers")
        DataGrid1.DataSource = das1.Tables("VBDotNetShippers")
        DataGrid1.DataBind()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim x As Integer
        ' Columns are read by position: 0 is the ID, 1 the company name and 2 the phone.
        For x = 0 To das1.Tables(0).Rows.Count - 1
            ' Empty or non-numeric text matches no row. If no row matches, TextBox2 and TextBox3
            ' keep their earlier values; if several match, the last one wins.
            If IsNumeric(TextBox1.Text) AndAlso das1.Tables(0).Rows(x)(0) = CInt(TextBox1.Text) Then
                TextBox2.Text = CStr(das1.Tables(0).Rows(x)(1))
                TextBox3.Text = CStr(das1.Tables(0).Rows(x)(2))
            End If
        Next
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If Not IsThere(TextBox1.Text) Then
            ' The form is neither cleared nor rebound here, so the entered values stay on the
            ' page.
            Response.Write("DELETE exit trap")
        Else
            Dim sql1 As String = "DELETE FROM VBDotNetShippers WHERE ShipperID=?"
            RunSQLString(sql1, TextBox1.Text)
            ClearAllAndRefresh()
        End If

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If Not IsThere(TextBox1.Text) Then
            Response.Write("UPDATE exit trap")
        Else
            Dim sql1 As String = "UPDATE VBDotNetShippers SET CompanyName=?, " & _
            "Phone=? WHERE ShipperID=?"
            ' OLE DB binds "?" markers by position, so the values must follow the marker order:
            ' name, phone, then ID.
            RunSQLString(sql1, TextBox2.Text, TextBox3.Text, TextBox1.Text)
            ClearAllAndRefresh()
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' No ShipperID is supplied, so its value is left to the table.
        Dim sql1 As String = "INSERT INTO VBDotNetShippers (CompanyName, Phone) " & _
            "VALUES(?, ?)"
        RunSQLString(sql1, TextBox2.Text, TextBox3.Text)
        ClearAllAndRefresh()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ClearAllAndRefresh()
    End Sub

    ''' <summary>
    ''' ExecuteScalar returns the first column of the first matching row, which is the ID. For
    ''' example, an existing ID 3 gives 3 and True. A missing ID gives Nothing, CInt turns that into
    ''' 0, and the function falls through to its default False.
    ''' </summary>
    Function IsThere(ByVal str1 As Object) As Boolean
        Dim cmd1 As New OleDbCommand
        Dim x As Integer
        With cmd1
            .Connection = cnn1
            .CommandText = "SELECT * FROM VBDotNetShippers WHERE ShipperID=?"
            .Parameters.Add(New OleDbParameter("?", str1))
            cnn1.Open()
            Try
                x = CInt(.ExecuteScalar)
            Finally
                cnn1.Close()
            End Try
        End With
        If x > 0 Then
            Return True
        End If
    End Function

    Sub RunSQLString(ByVal str1 As String)
        Dim cmd1 As New OleDbCommand
        With cmd1
            .Connection = cnn1
            .CommandText = str1
            cnn1.Open()
            .ExecuteNonQuery()
            cnn1.Close()
        End With
    End Sub

    ''' <summary>
    ''' Each value becomes one positional parameter, in argument order. The Finally block closes the
    ''' shared connection even when execution fails, so a later Open on cnn1 is not refused.
    ''' </summary>
    Private Sub RunSQLString(ByVal str1 As String, ByVal ParamArray values() As Object)
        Dim cmd1 As New OleDbCommand
        Dim value As Object
        With cmd1
            .Connection = cnn1
            .CommandText = str1
            For Each value In values
                .Parameters.Add(New OleDbParameter("?", value))
            Next
            cnn1.Open()
            Try
                .ExecuteNonQuery()
            Finally
                cnn1.Close()
            End Try
        End With
    End Sub

    ''' <summary>
    ''' The grid is rebound before the text boxes are blanked, so a changed row shows at once.
    ''' </summary>
    Sub ClearAllAndRefresh()
        das1.Clear()
        Refresh()
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
    End Sub


End Class

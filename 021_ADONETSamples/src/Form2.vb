''' <summary>
''' Demonstrates opening OleDb connections: one button opens an Access Northwind file, one opens SQL
''' Server Northwind on localhost with the login style chosen by the radio buttons, and one tries
''' two Access file paths in turn with nested error handling. Each handler creates its own
''' connection, reports its properties or state in message boxes, and handles closing itself, so no
''' connection is shared between handlers.
''' </summary>
Public Class Form2

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' All three buttons take Button1's height. Windows login is preselected, so Button2 uses
    ''' integrated security unless the user changes it.
    ''' </summary>
    Private Sub Form2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Button1.Text = "Access Northwind"
        Me.Button2.Text = "SQL Northwind"
        Me.Button3.Text = "Here or There"
        Me.Button1.Size = New Size(105, Button1.Height)
        Me.Button2.Size = New Size(105, Button1.Height)
        Me.Button3.Size = New Size(105, Button1.Height)
        Me.GroupBox1.Text = "SQL Server Login style"
        Me.RadioButton1.Text = "Windows login"
        Me.RadioButton2.Text = "SQL Server login"
        Me.RadioButton1.Select()
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim myMessage As String
        Dim cn As New System.Data.OleDb.OleDbConnection
        cn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=c:\Program Files\Microsoft Office\Office10\Samples\Northwind.mdb"

        cn.Open()
        ' Properties are read while the connection is open and joined with carriage-return
        ' characters, so each appears on its own line in the message box.
        myMessage = "ConnectionString = " & cn.ConnectionString _
            & Chr(13) & "ConnectionTimeout = " & cn.ConnectionTimeout _
            & Chr(13) & "Database = " & cn.Database _
            & Chr(13) & "DataSource = " & cn.DataSource _
            & Chr(13) & "Provider = " & cn.Provider _
            & Chr(13) & "ServerVersion = " & cn.ServerVersion _
            & Chr(13) & "State = " & cn.State.ToString
        MsgBox(myMessage, MsgBoxStyle.OkOnly, "After Open")
        cn.Close()
        ' Reading State again after Close shows the change from Open to Closed.
        myMessage = "State = " & cn.State.ToString
        MsgBox(myMessage, MsgBoxStyle.OkOnly, "After Close")

    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click

        Dim myMessage As String
        Dim useIntegrated As Boolean = True

        Dim cn As New System.Data.OleDb.OleDbConnection

        ' useIntegrated is True, so a checked Windows login button selects the SSPI
        ' integrated-security string. Otherwise the string with a SQL Server user ID and password
        ' is used.
        If Me.RadioButton1.Checked = useIntegrated Then
            cn.ConnectionString = "Provider=SQLOLEDB;Data Source=localhost;Initial Catalog=Northwind;Integrated Security=SSPI;"
        Else
            cn.ConnectionString = "Provider=SQLOLEDB;Data Source=localhost;Initial Catalog=Northwind;User ID=SampleUser;Password=YOUR_PASSWORD"
        End If

        cn.Open()
        myMessage = "ConnectionString = " & cn.ConnectionString _
            & Chr(13) & "ConnectionTimeout = " & cn.ConnectionTimeout _
            & Chr(13) & "Database = " & cn.Database _
            & Chr(13) & "DataSource = " & cn.DataSource _
            & Chr(13) & "Provider = " & cn.Provider _
            & Chr(13) & "ServerVersion = " & cn.ServerVersion _
            & Chr(13) & "State = " & cn.State.ToString
        MsgBox(myMessage, MsgBoxStyle.OkOnly, "After Open")
        cn.Close()
        myMessage = "State = " & cn.State.ToString
        MsgBox(myMessage, MsgBoxStyle.OkOnly, "After Close")

    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click

        Dim cn As New System.Data.OleDb.OleDbConnection

        ' Tries the first file path, and falls back to the second only if opening the first raises
        ' an OleDbException. If the second also fails, the nested Catch reports it and the
        ' connection stays unopened.
        Try
            cn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=c:\Program Files\Microsoft Office\Office\Samples\Northwind.mdb"
            cn.Open()
        Catch objErr As System.Data.OleDb.OleDbException
            Try
                cn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=c:\Program Files\Microsoft Office\Office10\Samples\Northwind.mdb"
                cn.Open()
            Catch objErrNest As System.Data.OleDb.OleDbException
                MsgBox("Wasn't able to connect.  Make sure the database file is available and you have a connection string pointing at it.", MsgBoxStyle.OkOnly, "From nested Catch")
                Dim myMessage As String = "State = " & cn.State.ToString
                MsgBox(myMessage, MsgBoxStyle.OkOnly, "After Close")
            End Try
        Finally
            ' Runs whether or not either open succeeded, so the state is reported here on every
            ' path through the Try.
            Dim myMessage As String = "State = " & cn.State.ToString
            MsgBox(myMessage, MsgBoxStyle.OkOnly, "From Finally")
        End Try
        ' This check runs after the Finally block. If both opens failed, the state is not Open, so
        ' the message is shown instead of calling Close.
        If cn.State = ConnectionState.Open Then
            cn.Close()
        Else
            MsgBox("Not able to close at this time.")
        End If

    End Sub

End Class

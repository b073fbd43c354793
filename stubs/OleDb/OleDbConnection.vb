' Stand-in for System.Data.OleDb.OleDbConnection, which Mono lacks. The Access databases are
' SQLite files laid out in the run folder; Open finds the Data Source as Windows would and opens it
' with Mono.Data.Sqlite. A Jet workgroup file (Jet OLEDB:System database) is an SQLite file whose
' Users table holds the accounts Open accepts. Provider=SQLOLEDB stands in for SQL Server: Initial
' Catalog X on server S is the SQLite file S\X.mdf; Integrated Security=SSPI is let in, and a SQL
' login must be in that database's Logins table.
Imports System.Data.Common
Imports System.IO
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public NotInheritable Class OleDbConnection
        Inherits DbConnection

        Private m_ConnectionString As String = ""
        ''' <summary>The open SQLite connection that the stand-in's commands run on.</summary>
        Friend Sqlite As SqliteConnection
        ''' <summary>The SQLite commands run on it: SQLite lets the file go only once they are finished.</summary>
        Friend ReadOnly Commands As New List(Of SqliteCommand)

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            m_ConnectionString = connectionString
        End Sub

        Public Overrides Property ConnectionString() As String
            Get
                Return m_ConnectionString
            End Get
            Set(ByVal Value As String)
                m_ConnectionString = Value
            End Set
        End Property

        ''' <summary>A keyword's value in the connection string, "" when it is not there.</summary>
        Private Function Keyword(ByVal name As String) As String
            Dim builder As New DbConnectionStringBuilder()
            Dim value As Object = Nothing
            builder.ConnectionString = m_ConnectionString
            If builder.TryGetValue(name, value) Then Return CStr(value).Trim()
            Return ""
        End Function

        Public ReadOnly Property Provider() As String
            Get
                Return Keyword("Provider")
            End Get
        End Property

        Public Overrides ReadOnly Property DataSource() As String
            Get
                Return Keyword("Data Source")
            End Get
        End Property

        Public Overrides ReadOnly Property Database() As String
            Get
                Return Keyword("Initial Catalog")
            End Get
        End Property

        Public Overrides ReadOnly Property ConnectionTimeout() As Integer
            Get
                Dim value As String = Keyword("Connect Timeout")
                If value = "" Then Return 15
                Return CInt(value)
            End Get
        End Property

        ''' <summary>The version of the engine that serves the stand-in: SQLite's.</summary>
        Public Overrides ReadOnly Property ServerVersion() As String
            Get
                If State <> ConnectionState.Open Then Throw New InvalidOperationException("Invalid operation. The connection is closed.")
                Return Sqlite.ServerVersion
            End Get
        End Property

        ''' <summary>Follows the SQLite connection, which a reader opened to close it may close.</summary>
        Public Overrides ReadOnly Property State() As ConnectionState
            Get
                If Sqlite Is Nothing Then Return ConnectionState.Closed
                Return Sqlite.State
            End Get
        End Property

        Public Overrides Sub Open()
            Dim file As String
            If State = ConnectionState.Open Then Throw New InvalidOperationException("The connection is already Open (state=Open).")
            If String.Compare(Provider, "SQLOLEDB", True) = 0 Then
                file = JetFile(DataSource & "\" & Database & ".mdf")
                If String.Compare(Keyword("Integrated Security"), "SSPI", True) <> 0 Then CheckAccount(file, "Logins", "Login failed for user '{0}'.")
            Else
                file = JetFile(DataSource)
                If Keyword("Jet OLEDB:System database") <> "" Then CheckAccount(JetFile(Keyword("Jet OLEDB:System database")), "Users", "Not a valid account name or password.")
            End If
            Sqlite = New SqliteConnection("Data Source=" & file)
            Sqlite.Open()
            ' Jet keeps the database's relationships: SQLite enforces them only when asked, per connection.
            Using relationships As New SqliteCommand("PRAGMA foreign_keys = ON", Sqlite)
                relationships.ExecuteNonQuery()
            End Using
        End Sub

        Public Overrides Sub Close()
            If Sqlite IsNot Nothing Then
                For Each command As SqliteCommand In Commands
                    command.Dispose()
                Next
                Commands.Clear()
                Sqlite.Dispose()
                Sqlite = Nothing
            End If
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub

        ''' <summary>
        ''' A Windows path as Jet finds it: '\' separates, a relative path starts at the current
        ''' directory, "C:" is the folder C: there, and each name matches without regard to case.
        ''' A file that is not there fails as it does in Jet.
        ''' </summary>
        Friend Shared Function JetFile(ByVal windowsPath As String) As String
            Dim found As String = Resolve(Directory.GetCurrentDirectory(), windowsPath.Split("\"c, "/"c), 0)
            If found Is Nothing Then Throw New OleDbException("Could not find file '" & windowsPath & "'.")
            Return found
        End Function

        ''' <summary>The file that names(index) on lead to from folder, trying each spelling there.</summary>
        Private Shared Function Resolve(ByVal folder As String, ByVal names As String(), ByVal index As Integer) As String
            If index = names.Length Then
                If System.IO.File.Exists(folder) Then Return folder
                Return Nothing
            End If
            If names(index) = "" OrElse names(index) = "." Then Return Resolve(folder, names, index + 1)
            If names(index) = ".." Then Return Resolve(Path.GetDirectoryName(folder), names, index + 1)
            If Not Directory.Exists(folder) Then Return Nothing
            For Each candidate As String In Directory.GetFileSystemEntries(folder)
                If String.Compare(Path.GetFileName(candidate), names(index), True) = 0 Then
                    Dim found As String = Resolve(candidate, names, index + 1)
                    If found IsNot Nothing Then Return found
                End If
            Next
            Return Nothing
        End Function

        ''' <summary>Jet and SQL Server refuse a user ID and password that the table does not hold.</summary>
        Private Sub CheckAccount(ByVal accountsFile As String, ByVal table As String, ByVal refusal As String)
            Dim userId As String = Keyword("User ID")
            If userId = "" Then userId = "Admin"
            Using workgroup As New SqliteConnection("Data Source=" & accountsFile)
                workgroup.Open()
                Dim cmd As SqliteCommand = workgroup.CreateCommand()
                cmd.CommandText = "SELECT Password FROM " & table & " WHERE UserName = ? COLLATE NOCASE"
                cmd.Parameters.Add(New SqliteParameter(DbType.String, CObj(userId)))
                Dim password As Object = cmd.ExecuteScalar()
                cmd.Dispose()
                If password Is Nothing OrElse CStr(password) <> Keyword("Password") Then
                    Throw New OleDbException(String.Format(refusal, userId))
                End If
            End Using
        End Sub

        Public Overrides Sub ChangeDatabase(ByVal databaseName As String)
            Throw New NotSupportedException()
        End Sub

        Protected Overrides Function BeginDbTransaction(ByVal isolationLevel As IsolationLevel) As DbTransaction
            Throw New NotSupportedException()
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return New OleDbCommand("", Me)
        End Function
    End Class

End Namespace

' Stand-in for System.Data.OleDb.OleDbCommand, which Mono lacks: runs its Jet SQL on the SQLite
' connection of its OleDbConnection. '?' marks take the parameters by position, as in OLE DB; the
' one piece of Jet SQL that SQLite lacks, @@IDENTITY, becomes last_insert_rowid() on the same
' connection.
Imports System.Data.Common
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public NotInheritable Class OleDbCommand
        Inherits DbCommand

        Private m_CommandText As String = ""
        Private m_Connection As OleDbConnection
        Private ReadOnly m_Parameters As New OleDbParameterCollection()
        Private m_UpdatedRowSource As UpdateRowSource = UpdateRowSource.Both

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            m_CommandText = cmdText
            m_Connection = connection
        End Sub

        Public Overrides Property CommandText() As String
            Get
                Return m_CommandText
            End Get
            Set(ByVal Value As String)
                m_CommandText = Value
            End Set
        End Property

        Public Shadows Property Connection() As OleDbConnection
            Get
                Return m_Connection
            End Get
            Set(ByVal Value As OleDbConnection)
                m_Connection = Value
            End Set
        End Property

        Protected Overrides Property DbConnection() As DbConnection
            Get
                Return m_Connection
            End Get
            Set(ByVal Value As DbConnection)
                m_Connection = CType(Value, OleDbConnection)
            End Set
        End Property

        Public Shadows ReadOnly Property Parameters() As OleDbParameterCollection
            Get
                Return m_Parameters
            End Get
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection() As DbParameterCollection
            Get
                Return m_Parameters
            End Get
        End Property

        Public Overrides Function ExecuteNonQuery() As Integer
            Return Statement().ExecuteNonQuery()
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Return Statement().ExecuteScalar()
        End Function

        Protected Overrides Function ExecuteDbDataReader(ByVal behavior As CommandBehavior) As DbDataReader
            Return Statement().ExecuteReader(behavior)
        End Function

        ''' <summary>The SQLite command for this text and these parameter values, on the open connection.</summary>
        Private Function Statement() As SqliteCommand
            If m_Connection Is Nothing OrElse m_Connection.State <> ConnectionState.Open Then
                Throw New InvalidOperationException("The command needs an open and available Connection.")
            End If
            Dim cmd As SqliteCommand = m_Connection.Sqlite.CreateCommand()
            m_Connection.Commands.Add(cmd)
            cmd.CommandText = Regex.Replace(m_CommandText, "@@IDENTITY", "last_insert_rowid()", RegexOptions.IgnoreCase)
            For Each parameter As OleDbParameter In m_Parameters
                Dim value As Object = parameter.Value
                If value Is Nothing Then value = DBNull.Value
                cmd.Parameters.Add(New SqliteParameter() With {.Value = value})
            Next
            Return cmd
        End Function

        Public Overrides Property CommandTimeout() As Integer
            Get
                Return 30
            End Get
            Set(ByVal Value As Integer)
            End Set
        End Property

        Public Overrides Property CommandType() As CommandType
            Get
                Return CommandType.Text
            End Get
            Set(ByVal Value As CommandType)
            End Set
        End Property

        Public Overrides Property DesignTimeVisible() As Boolean
            Get
                Return True
            End Get
            Set(ByVal Value As Boolean)
            End Set
        End Property

        Public Overrides Property UpdatedRowSource() As UpdateRowSource
            Get
                Return m_UpdatedRowSource
            End Get
            Set(ByVal Value As UpdateRowSource)
                m_UpdatedRowSource = Value
            End Set
        End Property

        Protected Overrides Property DbTransaction() As DbTransaction
            Get
                Return Nothing
            End Get
            Set(ByVal Value As DbTransaction)
            End Set
        End Property

        Public Overrides Sub Cancel()
        End Sub

        Public Overrides Sub Prepare()
        End Sub

        Protected Overrides Function CreateDbParameter() As DbParameter
            Return New OleDbParameter()
        End Function
    End Class

End Namespace

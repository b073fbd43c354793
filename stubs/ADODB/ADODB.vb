' Stand-in for the ADODB COM library (no COM here): Connection and Recordset over the OleDb
' stand-in, with only the members the parts call. A Recordset reads its rows when it opens, so it
' holds no lock on the database; RecordCount is -1 on a forward-only cursor, as ADO reports it.
Imports System.Data.OleDb

Namespace ADODB

    Public Enum CursorTypeEnum
        adOpenUnspecified = -1
        adOpenForwardOnly = 0
        adOpenKeyset = 1
        adOpenStatic = 3
    End Enum

    Public Enum LockTypeEnum
        adLockUnspecified = -1
        adLockReadOnly = 1
        adLockPessimistic = 2
        adLockOptimistic = 3
    End Enum

    ''' <summary>The ADO type codes of the types that the parts list.</summary>
    Public Enum DataTypeEnum
        adSmallInt = 2
        adInteger = 3
        adSingle = 4
        adDouble = 5
        adCurrency = 6
        adDate = 7
        adBoolean = 11
        adUnsignedTinyInt = 17
        adGuid = 72
        adWChar = 130
        adNumeric = 131
        adVarWChar = 202
        adLongVarWChar = 203
        adLongVarBinary = 205
    End Enum

    Public Class Connection
        Friend OleDb As OleDbConnection

        ''' <summary>UserID and Password, where given, join the connection string's own.</summary>
        Public Sub Open(Optional ByVal ConnectionString As String = "", Optional ByVal UserID As String = "", Optional ByVal Password As String = "", Optional ByVal Options As Integer = -1)
            If UserID <> "" Then ConnectionString &= ";User ID=" & UserID
            If Password <> "" Then ConnectionString &= ";Password=" & Password
            OleDb = New OleDbConnection(ConnectionString)
            OleDb.Open()
        End Sub

        Public Sub Execute(ByVal CommandText As String)
            Dim command As New OleDbCommand(CommandText, OleDb)
            command.ExecuteNonQuery()
        End Sub

        Public Sub Close()
            OleDb.Close()
        End Sub
    End Class

    Public Class Recordset
        Private m_Source As String
        Private m_Rows As DataTable
        Private m_Position As Integer
        Private m_CursorType As CursorTypeEnum

        Public ActiveConnection As Object

        ''' <summary>Source is SQL, or a table's name, which opens all its rows.</summary>
        Public Sub Open(ByVal Source As Object, Optional ByVal ActiveConnection As Object = Nothing, Optional ByVal CursorType As CursorTypeEnum = CursorTypeEnum.adOpenUnspecified, Optional ByVal LockType As LockTypeEnum = LockTypeEnum.adLockUnspecified, Optional ByVal Options As Integer = -1)
            Dim sql As String = CStr(Source)
            Dim connection As Connection = TryCast(ActiveConnection, Connection)
            If connection Is Nothing Then connection = CType(Me.ActiveConnection, Connection)
            If Not sql.TrimStart().StartsWith("SELECT", StringComparison.OrdinalIgnoreCase) Then sql = "SELECT * FROM [" & sql.Trim("["c, "]"c, " "c) & "]"
            m_Source = CStr(Source)
            m_CursorType = CursorType
            m_Rows = New DataTable()
            Dim adapter As New OleDbDataAdapter(sql, connection.OleDb)
            adapter.Fill(m_Rows)
            m_Position = 0
        End Sub

        Public ReadOnly Property Source() As String
            Get
                Return m_Source
            End Get
        End Property

        Public ReadOnly Property EOF() As Boolean
            Get
                Return m_Position >= m_Rows.Rows.Count
            End Get
        End Property

        Public Sub MoveNext()
            m_Position += 1
        End Sub

        Public ReadOnly Property RecordCount() As Integer
            Get
                If m_CursorType = CursorTypeEnum.adOpenKeyset OrElse m_CursorType = CursorTypeEnum.adOpenStatic Then Return m_Rows.Rows.Count
                Return -1
            End Get
        End Property

        Public ReadOnly Property Fields() As Fields
            Get
                Return New Fields(m_Rows.Rows(m_Position))
            End Get
        End Property

        Public Sub Close()
            m_Rows = Nothing
        End Sub
    End Class

    ''' <summary>The current row's fields, by name or by number.</summary>
    Public Class Fields
        Private ReadOnly m_Row As DataRow

        Friend Sub New(ByVal row As DataRow)
            m_Row = row
        End Sub

        Default Public ReadOnly Property Item(ByVal Index As Object) As Field
            Get
                If TypeOf Index Is String Then Return New Field(m_Row(CStr(Index)))
                Return New Field(m_Row(CInt(Index)))
            End Get
        End Property
    End Class

    Public Class Field
        Private ReadOnly m_Value As Object

        Friend Sub New(ByVal value As Object)
            m_Value = value
        End Sub

        Public ReadOnly Property Value() As Object
            Get
                Return m_Value
            End Get
        End Property
    End Class

End Namespace

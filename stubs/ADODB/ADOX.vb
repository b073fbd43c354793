' Stand-in for the ADOX COM library (no COM here): a Catalog lists the tables and views of the
' database its ADODB.Connection opened, and each table's columns in their declared order, with the
' ADO type that Jet gives the declared Access type.
Imports System.Data.OleDb

Namespace ADOX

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

    Public Class Catalog
        Public ActiveConnection As Object

        Public ReadOnly Property Tables() As Tables
            Get
                Return New Tables(CType(ActiveConnection, ADODB.Connection).OleDb)
            End Get
        End Property
    End Class

    Public Class CatalogClass
        Inherits Catalog
    End Class

    Public Class Tables
        Implements IEnumerable

        Private ReadOnly m_Tables As New List(Of Table)

        Friend Sub New(ByVal connection As OleDbConnection)
            Dim list As New DataTable()
            Dim adapter As New OleDbDataAdapter("SELECT name, type FROM sqlite_master WHERE type IN ('table', 'view') ORDER BY name", connection)
            adapter.Fill(list)
            For Each row As DataRow In list.Rows
                m_Tables.Add(New Table(connection, CStr(row("name")), CStr(row("type"))))
            Next
        End Sub

        Default Public ReadOnly Property Item(ByVal Index As Object) As Table
            Get
                If TypeOf Index Is String Then Return m_Tables.Find(Function(t) String.Compare(t.Name, CStr(Index), True) = 0)
                Return m_Tables(CInt(Index))
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return m_Tables.GetEnumerator()
        End Function
    End Class

    Public Class Table
        Private ReadOnly m_Connection As OleDbConnection
        Private ReadOnly m_Name As String
        Private ReadOnly m_Type As String

        Friend Sub New(ByVal connection As OleDbConnection, ByVal name As String, ByVal sqliteType As String)
            m_Connection = connection
            m_Name = name
            If sqliteType = "view" Then
                m_Type = "VIEW"
            ElseIf name.StartsWith("sqlite_") Then
                m_Type = "SYSTEM TABLE"
            Else
                m_Type = "TABLE"
            End If
        End Sub

        Public ReadOnly Property Name() As String
            Get
                Return m_Name
            End Get
        End Property

        ''' <summary>"TABLE" for a user table, as Jet reports it; "VIEW" or "SYSTEM TABLE" otherwise.</summary>
        Public ReadOnly Property Type() As String
            Get
                Return m_Type
            End Get
        End Property

        Public ReadOnly Property Columns() As Columns
            Get
                Return New Columns(m_Connection, m_Name)
            End Get
        End Property
    End Class

    Public Class Columns
        Implements IEnumerable

        Private ReadOnly m_Columns As New List(Of Column)

        Friend Sub New(ByVal connection As OleDbConnection, ByVal table As String)
            Dim list As New DataTable()
            Dim adapter As New OleDbDataAdapter("PRAGMA table_info([" & table & "])", connection)
            adapter.Fill(list)
            For Each row As DataRow In list.Rows
                m_Columns.Add(New Column(CStr(row("name")), CStr(row("type"))))
            Next
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return m_Columns.GetEnumerator()
        End Function
    End Class

    Public Class Column
        Private ReadOnly m_Name As String
        Private ReadOnly m_Type As DataTypeEnum

        Friend Sub New(ByVal name As String, ByVal declaredType As String)
            m_Name = name
            m_Type = JetType(declaredType)
        End Sub

        Public ReadOnly Property Name() As String
            Get
                Return m_Name
            End Get
        End Property

        Public ReadOnly Property Type() As DataTypeEnum
            Get
                Return m_Type
            End Get
        End Property

        ''' <summary>The ADO type of an Access type name, as the data files declare the columns.</summary>
        Private Shared Function JetType(ByVal declaredType As String) As DataTypeEnum
            Select Case declaredType.ToUpperInvariant().Split("("c)(0).Trim()
                Case "SMALLINT", "SHORT"
                    Return DataTypeEnum.adSmallInt
                Case "SINGLE", "REAL"
                    Return DataTypeEnum.adSingle
                Case "DOUBLE", "FLOAT"
                    Return DataTypeEnum.adDouble
                Case "CURRENCY", "MONEY"
                    Return DataTypeEnum.adCurrency
                Case "DATETIME", "DATE"
                    Return DataTypeEnum.adDate
                Case "YESNO", "BIT"
                    Return DataTypeEnum.adBoolean
                Case "BYTE", "TINYINT"
                    Return DataTypeEnum.adUnsignedTinyInt
                Case "GUID"
                    Return DataTypeEnum.adGuid
                Case "CHAR"
                    Return DataTypeEnum.adWChar
                Case "DECIMAL", "NUMERIC"
                    Return DataTypeEnum.adNumeric
                Case "TEXT", "VARCHAR"
                    Return DataTypeEnum.adVarWChar
                Case "MEMO", "HYPERLINK"
                    Return DataTypeEnum.adLongVarWChar
                Case "LONGBINARY", "OLEOBJECT"
                    Return DataTypeEnum.adLongVarBinary
                Case Else
                    Return DataTypeEnum.adInteger
            End Select
        End Function
    End Class

End Namespace

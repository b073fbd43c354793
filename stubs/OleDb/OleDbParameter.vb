' Stand-in for System.Data.OleDb.OleDbParameter, its collection and OleDbType, which Mono lacks.
' A parameter carries its value, type and source column; OleDbCommand passes the values to SQLite
' by position.
Imports System.Data.Common

Namespace Global.System.Data.OleDb

    ''' <summary>The OLE DB type codes that the parts name.</summary>
    Public Enum OleDbType
        ''' <summary>
        ''' Each code keeps the value the real OleDbType member has, so values cast to or from
        ''' Integer match OLE DB's.
        ''' </summary>
        SmallInt = 2
        [Integer] = 3
        [Single] = 4
        [Double] = 5
        Currency = 6
        [Date] = 7
        [Boolean] = 11
        [Decimal] = 14
        UnsignedTinyInt = 17
        Guid = 72
        [Char] = 129
        DBDate = 133
        DBTimeStamp = 135
        VarChar = 200
        VarWChar = 202
        LongVarWChar = 203
        VarBinary = 204
    End Enum

    Public NotInheritable Class OleDbParameter
        Inherits DbParameter

        Private m_Name As String = ""
        Private m_Type As OleDbType = OleDbType.VarWChar
        Private m_Size As Integer
        Private m_Direction As ParameterDirection = ParameterDirection.Input
        Private m_IsNullable As Boolean
        Private m_SourceColumn As String = ""
        Private m_SourceColumnNullMapping As Boolean
        Private m_SourceVersion As DataRowVersion = DataRowVersion.Current
        Private m_Value As Object

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The real OleDbParameter infers its OleDbType from the value given here, but this stub
        ''' leaves the type at VarWChar, whatever the value is.
        ''' </summary>
        Public Sub New(ByVal name As String, ByVal value As Object)
            m_Name = name
            m_Value = value
        End Sub

        Public Sub New(ByVal name As String, ByVal dataType As OleDbType)
            m_Name = name
            m_Type = dataType
        End Sub

        Public Sub New(ByVal name As String, ByVal dataType As OleDbType, ByVal size As Integer)
            Me.New(name, dataType)
            m_Size = size
        End Sub

        Public Sub New(ByVal name As String, ByVal dataType As OleDbType, ByVal size As Integer, ByVal srcColumn As String)
            Me.New(name, dataType, size)
            m_SourceColumn = srcColumn
        End Sub

        ''' <summary>Precision and scale matter to OLE DB only; SQLite keeps the value as given.</summary>
        Public Sub New(ByVal parameterName As String, ByVal dbType As OleDbType, ByVal size As Integer, ByVal direction As ParameterDirection, ByVal isNullable As Boolean, ByVal precision As Byte, ByVal scale As Byte, ByVal srcColumn As String, ByVal srcVersion As DataRowVersion, ByVal value As Object)
            Me.New(parameterName, dbType, size, srcColumn)
            m_Direction = direction
            m_IsNullable = isNullable
            m_SourceVersion = srcVersion
            m_Value = value
        End Sub

        Public Property OleDbType() As OleDbType
            Get
                Return m_Type
            End Get
            Set(ByVal Value As OleDbType)
                m_Type = Value
            End Set
        End Property

        ''' <summary>
        ''' The real OleDbParameter maps DbType to and from its OleDbType. This stub always reads as
        ''' DbType.Object and ignores what is set.
        ''' </summary>
        Public Overrides Property DbType() As DbType
            Get
                Return DbType.Object
            End Get
            Set(ByVal Value As DbType)
            End Set
        End Property

        ''' <summary>
        ''' The real class resets the type it inferred from the value here, but this stub does
        ''' nothing.
        ''' </summary>
        Public Overrides Sub ResetDbType()
        End Sub

        Public Overrides Property Direction() As ParameterDirection
            Get
                Return m_Direction
            End Get
            Set(ByVal Value As ParameterDirection)
                m_Direction = Value
            End Set
        End Property

        Public Overrides Property IsNullable() As Boolean
            Get
                Return m_IsNullable
            End Get
            Set(ByVal Value As Boolean)
                m_IsNullable = Value
            End Set
        End Property

        Public Overrides Property ParameterName() As String
            Get
                Return m_Name
            End Get
            Set(ByVal Value As String)
                m_Name = Value
            End Set
        End Property

        Public Overrides Property Size() As Integer
            Get
                Return m_Size
            End Get
            Set(ByVal Value As Integer)
                m_Size = Value
            End Set
        End Property

        Public Overrides Property SourceColumn() As String
            Get
                Return m_SourceColumn
            End Get
            Set(ByVal Value As String)
                m_SourceColumn = Value
            End Set
        End Property

        Public Overrides Property SourceColumnNullMapping() As Boolean
            Get
                Return m_SourceColumnNullMapping
            End Get
            Set(ByVal Value As Boolean)
                m_SourceColumnNullMapping = Value
            End Set
        End Property

        Public Overrides Property SourceVersion() As DataRowVersion
            Get
                Return m_SourceVersion
            End Get
            Set(ByVal Value As DataRowVersion)
                m_SourceVersion = Value
            End Set
        End Property

        Public Overrides Property Value() As Object
            Get
                Return m_Value
            End Get
            Set(ByVal Value As Object)
                m_Value = Value
            End Set
        End Property
    End Class

    Public NotInheritable Class OleDbParameterCollection
        Inherits DbParameterCollection

        Private ReadOnly m_Items As New List(Of OleDbParameter)

        Public Overloads Function Add(ByVal value As OleDbParameter) As OleDbParameter
            m_Items.Add(value)
            Return value
        End Function

        Public Overloads Function Add(ByVal parameterName As String, ByVal oleDbType As OleDbType) As OleDbParameter
            Return Add(New OleDbParameter(parameterName, oleDbType))
        End Function

        Public Overloads Function Add(ByVal parameterName As String, ByVal oleDbType As OleDbType, ByVal size As Integer) As OleDbParameter
            Return Add(New OleDbParameter(parameterName, oleDbType, size))
        End Function

        Public Overloads Function Add(ByVal parameterName As String, ByVal oleDbType As OleDbType, ByVal size As Integer, ByVal sourceColumn As String) As OleDbParameter
            Return Add(New OleDbParameter(parameterName, oleDbType, size, sourceColumn))
        End Function

        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As OleDbParameter
            Return Add(New OleDbParameter(parameterName, value))
        End Function

        ''' <summary>
        ''' The real collection throws ArgumentNullException for a null parameter, but this stub
        ''' adds it. A value of another type throws InvalidCastException from CType.
        ''' </summary>
        Public Overloads Overrides Function Add(ByVal value As Object) As Integer
            m_Items.Add(CType(value, OleDbParameter))
            Return m_Items.Count - 1
        End Function

        Public Overrides Sub AddRange(ByVal values As Array)
            For Each value As Object In values
                Add(value)
            Next
        End Sub

        Public Overrides Sub Clear()
            m_Items.Clear()
        End Sub

        Public Overloads Overrides Function Contains(ByVal value As Object) As Boolean
            Return IndexOf(value) >= 0
        End Function

        Public Overloads Overrides Function Contains(ByVal value As String) As Boolean
            Return IndexOf(value) >= 0
        End Function

        Public Overrides Sub CopyTo(ByVal array As Array, ByVal index As Integer)
            CType(m_Items, ICollection).CopyTo(array, index)
        End Sub

        Public Overrides ReadOnly Property Count() As Integer
            Get
                Return m_Items.Count
            End Get
        End Property

        Public Overrides Function GetEnumerator() As IEnumerator
            Return m_Items.GetEnumerator()
        End Function

        Protected Overloads Overrides Function GetParameter(ByVal index As Integer) As DbParameter
            Return m_Items(index)
        End Function

        ''' <summary>
        ''' A name that is not in the collection gives index -1 here, so List throws
        ''' ArgumentOutOfRangeException, where the real collection throws IndexOutOfRangeException.
        ''' RemoveAt and SetParameter by name act the same way.
        ''' </summary>
        Protected Overloads Overrides Function GetParameter(ByVal parameterName As String) As DbParameter
            Return m_Items(IndexOf(parameterName))
        End Function

        Public Overloads Overrides Function IndexOf(ByVal value As Object) As Integer
            Return m_Items.IndexOf(TryCast(value, OleDbParameter))
        End Function

        Public Overloads Overrides Function IndexOf(ByVal parameterName As String) As Integer
            Return m_Items.FindIndex(Function(p) p.ParameterName = parameterName)
        End Function

        Public Overrides Sub Insert(ByVal index As Integer, ByVal value As Object)
            m_Items.Insert(index, CType(value, OleDbParameter))
        End Sub

        Public Overrides Sub Remove(ByVal value As Object)
            m_Items.Remove(CType(value, OleDbParameter))
        End Sub

        Public Overloads Overrides Sub RemoveAt(ByVal index As Integer)
            m_Items.RemoveAt(index)
        End Sub

        Public Overloads Overrides Sub RemoveAt(ByVal parameterName As String)
            m_Items.RemoveAt(IndexOf(parameterName))
        End Sub

        Protected Overloads Overrides Sub SetParameter(ByVal index As Integer, ByVal value As DbParameter)
            m_Items(index) = CType(value, OleDbParameter)
        End Sub

        Protected Overloads Overrides Sub SetParameter(ByVal parameterName As String, ByVal value As DbParameter)
            m_Items(IndexOf(parameterName)) = CType(value, OleDbParameter)
        End Sub

        Public Overrides ReadOnly Property SyncRoot() As Object
            Get
                Return m_Items
            End Get
        End Property
    End Class

End Namespace

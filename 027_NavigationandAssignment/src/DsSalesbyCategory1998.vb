' Defines a typed DataSet holding one table, "Sales by Category 1998", with an auto-increment
' integer CategoryID, two string columns and a decimal ProductSales column. The outer class builds
' that table in one of three ways: a fresh schema from InitClass, a schema string read during
' binary deserialization, or XML read through ReadXmlSerializable. Each path ends by pointing its
' cached table field at the table that is actually in Tables. The nested table class caches its
' four DataColumn objects, and the typed row class reads and writes every cell through them.
' InitVars must run after any step that swaps tables or columns, or those cached references go
' stale.
Option Strict Off
Option Explicit On

Imports System.Runtime.Serialization
Imports System.Xml

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Serializable(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Diagnostics.DebuggerStepThrough(), _
 System.ComponentModel.ToolboxItem(True)> _
Public Class DsSalesbyCategory1998
    Inherits DataSet

    ''' <summary>
    ''' Cached reference to the table in Tables, set by InitClass or InitVars. It becomes Nothing
    ''' when the table is removed, because SchemaChanged re-reads it.
    ''' </summary>
    Private tableSales_by_Category_1998 As Sales_by_Category_1998DataTable

    Public Sub New()
        MyBase.New()
        InitClass()
        ' Hooking both collections after InitClass means that removing the table or a relation
        ' re-runs InitVars, so the field stops pointing at a table that has left the set.
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf SchemaChanged
        AddHandler Me.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub

    ''' <summary>
    ''' Deserialization constructor. The schema travels as an XML string under the "XmlSchema" key;
    ''' when that key yields Nothing, the default schema from InitClass is used instead.
    ''' </summary>
    Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        MyBase.New()
        Dim strSchema As String = CStr(info.GetValue("XmlSchema", GetType(String)))

        If Not strSchema Is Nothing Then
            Dim ds As New DataSet
            Dim schemaReader As New XmlTextReader(New System.IO.StringReader(strSchema))
            ' Clearing the resolver keeps ReadXmlSchema from fetching any external resource that
            ' the schema text refers to.
            schemaReader.XmlResolver = Nothing
            ds.ReadXmlSchema(schemaReader)
            ' Only a table with this exact name is wrapped in the typed class; any other table
            ' arrives through the Merge below as a plain DataTable.
            If Not ds.Tables("Sales by Category 1998") Is Nothing Then
                Me.Tables.Add(New Sales_by_Category_1998DataTable(ds.Tables("Sales by Category 1998")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' MissingSchemaAction.Add lets the merge create the columns the typed shell lacks. The
            ' wrapper built above copies table settings but no columns.
            Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
            ' Runs after the merge so the cached fields bind to the columns the merge just
            ' created.
            Me.InitVars()
        Else
            Me.InitClass()
        End If
        ' Reads the serialized content into the schema set up above, so it must follow schema
        ' setup.
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler1 As System.ComponentModel.CollectionChangeEventHandler = AddressOf SchemaChanged
        AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
    End Sub

    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Sales_by_Category_1998() As Sales_by_Category_1998DataTable
        Get
            ' Returns Nothing after the table has been removed from Tables.
            Return Me.tableSales_by_Category_1998
        End Get
    End Property

    Public Overrides Function Clone() As DataSet
        ' MyBase.Clone copies the structure without data, and InitVars then binds the copy's field
        ' to the copy's own table.
        Dim cln As DsSalesbyCategory1998 = CType(MyBase.Clone, DsSalesbyCategory1998)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Returning False here, for Relations and for the typed table property tells the designer not
    ''' to persist these members.
    ''' </summary>
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    Protected Overrides Sub ReadXmlSerializable(ByVal reader As XmlReader)
        ' Reset clears existing tables and relations first, so the table and properties set below
        ' come only from the incoming XML.
        Me.Reset()
        Dim ds As New DataSet
        ' The XML is read into a plain DataSet, then copied into the typed shell the same way the
        ' deserialization constructor does.
        ds.ReadXml(reader)
        If Not ds.Tables("Sales by Category 1998") Is Nothing Then
            Me.Tables.Add(New Sales_by_Category_1998DataTable(ds.Tables("Sales by Category 1998")))
        End If
        Me.DataSetName = ds.DataSetName
        Me.Prefix = ds.Prefix
        Me.Namespace = ds.Namespace
        Me.Locale = ds.Locale
        Me.CaseSensitive = ds.CaseSensitive
        Me.EnforceConstraints = ds.EnforceConstraints
        Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
        Me.InitVars()
    End Sub

    Protected Overrides Function GetSchemaSerializable() As System.Xml.Schema.XmlSchema
        Dim stream As New System.IO.MemoryStream
        Me.WriteXmlSchema(New XmlTextWriter(stream, Nothing))
        ' Writing leaves the stream at its end, so it is rewound; without this, XmlSchema.Read
        ' would find no content.
        stream.Position = 0
        Return System.Xml.Schema.XmlSchema.Read(New XmlTextReader(stream), Nothing)
    End Function

    Friend Sub InitVars()
        ' Looks the table up by name. When it is absent, the field becomes Nothing and the column
        ' binding is skipped.
        Me.tableSales_by_Category_1998 = CType(Me.Tables("Sales by Category 1998"), Sales_by_Category_1998DataTable)
        If Not Me.tableSales_by_Category_1998 Is Nothing Then Me.tableSales_by_Category_1998.InitVars()
    End Sub

    Private Sub InitClass()
        ' Builds the default schema: the set's name, en-US locale, case-insensitive comparisons,
        ' enforced constraints and a new typed table added to Tables.
        Me.DataSetName = "DsSalesbyCategory1998"
        Me.Prefix = ""
        Me.Namespace = "http://www.tempuri.org/DsSalesbyCategory1998.xsd"
        Me.Locale = New System.Globalization.CultureInfo("en-US")
        Me.CaseSensitive = False
        Me.EnforceConstraints = True
        Me.tableSales_by_Category_1998 = New Sales_by_Category_1998DataTable
        Me.Tables.Add(Me.tableSales_by_Category_1998)
    End Sub

    Private Function ShouldSerializeSales_by_Category_1998() As Boolean
        Return False
    End Function

    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        ' Only removals re-bind the field. An added table is not picked up here, but removing the
        ' table or any relation resets the field, possibly to Nothing.
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class Sales_by_Category_1998DataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' Cached columns, filled by InitClass for a new table or by InitVars through name lookup.
        ''' The row properties index cells through these, so they must be the columns now in
        ''' Columns.
        ''' </summary>
        Private columnCategoryID As DataColumn
        Private columnCategoryName As DataColumn
        Private columnProductName As DataColumn
        Private columnProductSales As DataColumn

        Friend Sub New()
            MyBase.New("Sales by Category 1998")
            Me.InitClass()
        End Sub

        ''' <summary>
        ''' Copies a schema table's settings but not its columns, so the caller must add columns and
        ''' then run InitVars. The source table must belong to a DataSet, since its settings are
        ''' compared with that set's.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table.TableName)
            ' A setting equal to the owning set's is left alone, so the new table keeps inheriting
            ' it from the set it joins.
            If table.CaseSensitive <> table.DataSet.CaseSensitive Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If table.Locale.ToString <> table.DataSet.Locale.ToString Then
                Me.Locale = table.Locale
            End If
            If table.Namespace <> table.DataSet.Namespace Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
            Me.DisplayExpression = table.DisplayExpression
        End Sub

        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Friend ReadOnly Property CategoryIDColumn() As DataColumn
            Get
                Return Me.columnCategoryID
            End Get
        End Property

        Friend ReadOnly Property CategoryNameColumn() As DataColumn
            Get
                Return Me.columnCategoryName
            End Get
        End Property

        Friend ReadOnly Property ProductNameColumn() As DataColumn
            Get
                Return Me.columnProductName
            End Get
        End Property

        Friend ReadOnly Property ProductSalesColumn() As DataColumn
            Get
                Return Me.columnProductSales
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As Sales_by_Category_1998Row
            Get
                ' The index runs from 0 to Count - 1, as in Rows.
                Return CType(Me.Rows(index), Sales_by_Category_1998Row)
            End Get
        End Property

        Public Event Sales_by_Category_1998RowChanged As Sales_by_Category_1998RowChangeEventHandler

        Public Event Sales_by_Category_1998RowChanging As Sales_by_Category_1998RowChangeEventHandler

        Public Event Sales_by_Category_1998RowDeleted As Sales_by_Category_1998RowChangeEventHandler

        Public Event Sales_by_Category_1998RowDeleting As Sales_by_Category_1998RowChangeEventHandler

        Public Overloads Sub AddSales_by_Category_1998Row(ByVal row As Sales_by_Category_1998Row)
            Me.Rows.Add(row)
        End Sub

        Public Overloads Function AddSales_by_Category_1998Row(ByVal CategoryName As String, ByVal ProductName As String, ByVal ProductSales As Decimal) As Sales_by_Category_1998Row
            ' NewRow goes through NewRowFromBuilder, so the row is already of the typed row class.
            Dim rowSales_by_Category_1998Row As Sales_by_Category_1998Row = CType(Me.NewRow, Sales_by_Category_1998Row)
            ' Nothing in the CategoryID slot lets the auto-increment column supply the value. With
            ' the default seed 0 and step 1, the first row added gets 0 and the next gets 1.
            rowSales_by_Category_1998Row.ItemArray = New Object() {Nothing, CategoryName, ProductName, ProductSales}
            Me.Rows.Add(rowSales_by_Category_1998Row)
            Return rowSales_by_Category_1998Row
        End Function

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            ' Lets callers loop over the rows with For Each directly on the table.
            Return Me.Rows.GetEnumerator
        End Function

        Public Overrides Function Clone() As DataTable
            Dim cln As Sales_by_Category_1998DataTable = CType(MyBase.Clone, Sales_by_Category_1998DataTable)
            ' MyBase.Clone copies the columns, and InitVars points the copy's cached fields at the
            ' copy's own columns.
            cln.InitVars()
            Return cln
        End Function

        Friend Sub InitVars()
            ' Each column is found by name; a missing column leaves its field Nothing, and the
            ' matching row property then fails.
            Me.columnCategoryID = MyBase.Columns("CategoryID")
            Me.columnCategoryName = MyBase.Columns("CategoryName")
            Me.columnProductName = MyBase.Columns("ProductName")
            Me.columnProductSales = MyBase.Columns("ProductSales")
        End Sub

        Private Sub InitClass()
            Me.columnCategoryID = New DataColumn("CategoryID", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCategoryID)
            Me.columnCategoryName = New DataColumn("CategoryName", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCategoryName)
            Me.columnProductName = New DataColumn("ProductName", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProductName)
            Me.columnProductSales = New DataColumn("ProductSales", GetType(Decimal), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProductSales)
            ' CategoryID is generated when a row is added, which is why the add overload takes no
            ' CategoryID.
            Me.columnCategoryID.AutoIncrement = True
        End Sub

        Public Function NewSales_by_Category_1998Row() As Sales_by_Category_1998Row
            Return CType(Me.NewRow, Sales_by_Category_1998Row)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' The base table creates its rows through this method, so rows made by this table are
            ' of the typed row class.
            Return New Sales_by_Category_1998Row(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(Sales_by_Category_1998Row)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            ' Each of these overrides lets the base class raise its untyped event first. It then
            ' raises the typed event only when a handler is attached, passing the row cast to the
            ' typed class and the same action.
            MyBase.OnRowChanged(e)
            If (Not (Me.Sales_by_Category_1998RowChangedEvent) Is Nothing) Then
                RaiseEvent Sales_by_Category_1998RowChanged(Me, New Sales_by_Category_1998RowChangeEvent(CType(e.Row, Sales_by_Category_1998Row), e.Action))
            End If
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.Sales_by_Category_1998RowChangingEvent) Is Nothing) Then
                RaiseEvent Sales_by_Category_1998RowChanging(Me, New Sales_by_Category_1998RowChangeEvent(CType(e.Row, Sales_by_Category_1998Row), e.Action))
            End If
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.Sales_by_Category_1998RowDeletedEvent) Is Nothing) Then
                RaiseEvent Sales_by_Category_1998RowDeleted(Me, New Sales_by_Category_1998RowChangeEvent(CType(e.Row, Sales_by_Category_1998Row), e.Action))
            End If
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.Sales_by_Category_1998RowDeletingEvent) Is Nothing) Then
                RaiseEvent Sales_by_Category_1998RowDeleting(Me, New Sales_by_Category_1998RowChangeEvent(CType(e.Row, Sales_by_Category_1998Row), e.Action))
            End If
        End Sub

        Public Sub RemoveSales_by_Category_1998Row(ByVal row As Sales_by_Category_1998Row)
            ' The row must belong to this table; Remove takes it out of Rows instead of only
            ' marking it deleted.
            Me.Rows.Remove(row)
        End Sub
    End Class


    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class Sales_by_Category_1998Row
        Inherits DataRow

        Private tableSales_by_Category_1998 As Sales_by_Category_1998DataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' The owning table is cast once here, so each property can reach its cached column.
            Me.tableSales_by_Category_1998 = CType(Me.Table, Sales_by_Category_1998DataTable)
        End Sub

        Public Property CategoryID() As Integer
            Get
                Try
                    ' A DBNull cell fails the cast, and the InvalidCastException is rethrown as
                    ' StrongTypingException. Check IsCategoryIDNull before reading.
                    Return CType(Me(Me.tableSales_by_Category_1998.CategoryIDColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Integer)
                Me(Me.tableSales_by_Category_1998.CategoryIDColumn) = Value
            End Set
        End Property

        Public Property CategoryName() As String
            Get
                Try
                    ' Same DBNull rule as CategoryID: check IsCategoryNameNull before reading.
                    Return CType(Me(Me.tableSales_by_Category_1998.CategoryNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableSales_by_Category_1998.CategoryNameColumn) = Value
            End Set
        End Property

        Public Property ProductName() As String
            Get
                Try
                    Return CType(Me(Me.tableSales_by_Category_1998.ProductNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableSales_by_Category_1998.ProductNameColumn) = Value
            End Set
        End Property

        Public Property ProductSales() As Decimal
            Get
                Try
                    ' Same DBNull rule: check IsProductSalesNull before reading.
                    Return CType(Me(Me.tableSales_by_Category_1998.ProductSalesColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Decimal)
                Me(Me.tableSales_by_Category_1998.ProductSalesColumn) = Value
            End Set
        End Property

        Public Function IsCategoryIDNull() As Boolean
            ' Pairs with the getter: test for DBNull before reading. SetCategoryIDNull is the only
            ' way to store DBNull here, since the Integer setter cannot take a null.
            Return Me.IsNull(Me.tableSales_by_Category_1998.CategoryIDColumn)
        End Function

        Public Sub SetCategoryIDNull()
            Me(Me.tableSales_by_Category_1998.CategoryIDColumn) = System.Convert.DBNull
        End Sub

        Public Function IsCategoryNameNull() As Boolean
            Return Me.IsNull(Me.tableSales_by_Category_1998.CategoryNameColumn)
        End Function

        Public Sub SetCategoryNameNull()
            Me(Me.tableSales_by_Category_1998.CategoryNameColumn) = System.Convert.DBNull
        End Sub

        Public Function IsProductNameNull() As Boolean
            Return Me.IsNull(Me.tableSales_by_Category_1998.ProductNameColumn)
        End Function

        Public Sub SetProductNameNull()
            Me(Me.tableSales_by_Category_1998.ProductNameColumn) = System.Convert.DBNull
        End Sub

        Public Function IsProductSalesNull() As Boolean
            Return Me.IsNull(Me.tableSales_by_Category_1998.ProductSalesColumn)
        End Function

        Public Sub SetProductSalesNull()
            ' Decimal cannot hold null, so clearing ProductSales has to go through this method.
            Me(Me.tableSales_by_Category_1998.ProductSalesColumn) = System.Convert.DBNull
        End Sub
    End Class


    '''<summary>
    '''Row event argument class
    '''</summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class Sales_by_Category_1998RowChangeEvent
        Inherits EventArgs

        ''' <summary>
        ''' Row and action captured when the table raises a typed row event.
        ''' </summary>
        Private eventRow As Sales_by_Category_1998Row
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As Sales_by_Category_1998Row, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As Sales_by_Category_1998Row
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Signature for the four typed row events; sender is the table that raised the event.
    ''' </summary>
    Public Delegate Sub Sales_by_Category_1998RowChangeEventHandler(ByVal sender As Object, ByVal e As Sales_by_Category_1998RowChangeEvent)
End Class

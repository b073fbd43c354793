' Defines a typed DataSet that holds one table, "Sales by Category", with four typed columns:
' CategoryID, CategoryName, ProductName and ProductSales. The outer class creates the table and
' keeps a cached reference to it, and the nested table class keeps cached references to its
' columns. The nested row class reads and writes values through those cached columns, so every
' path that rebuilds the schema (deserialization, ReadXml, Clone, table removal) must end by
' calling InitVars to re-point the caches. The table re-raises the base DataTable row events as
' typed events that carry the typed row.
Option Explicit On
Option Strict On

Imports System
Imports System.Data
Imports System.Runtime.Serialization
Imports System.Xml

<Serializable(), _
 System.Diagnostics.DebuggerStepThrough(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.ComponentModel.ToolboxItem(True)> _
Public Class DsSalesbyCategory
    Inherits DataSet

    ''' <summary>
    ''' Cached reference to the table in Tables; it becomes Nothing once InitVars finds no table
    ''' named "Sales by Category".
    ''' </summary>
    Private tableSales_by_Category As Sales_by_CategoryDataTable

    ''' <summary>
    ''' Builds the schema from code, then listens for table and relation removals so the cached
    ''' reference never points at a table that has left the collection.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitClass()
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf SchemaChanged
        AddHandler Tables.CollectionChanged, schemaChangedHandler
        AddHandler Relations.CollectionChanged, schemaChangedHandler
    End Sub

    ''' <summary>
    ''' Deserialization constructor: if the stream carries a schema, the table is rebuilt from it
    ''' rather than from InitClass.
    ''' </summary>
    Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        MyBase.New()
        Dim schema As String = CType(info.GetValue("XmlSchema", GetType(String)), String)
        If Not (schema Is Nothing) Then
            Dim ds As DataSet = New DataSet
            ds.ReadXmlSchema(New XmlTextReader(New System.IO.StringReader(schema)))
            If Not (ds.Tables("Sales by Category") Is Nothing) Then
                ' The wrapped table gets only its name and table-level settings here; its columns
                ' arrive with the Merge below.
                Tables.Add(New Sales_by_CategoryDataTable(ds.Tables("Sales by Category")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' preserveChanges False and MissingSchemaAction.Add copy the columns and settings from
            ' the schema-only DataSet into this one.
            Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
            ' Must follow Merge, because only then do the columns exist for the table's InitVars
            ' to find by name.
            InitVars()
        Else
            InitClass()
        End If
        ' Loads the serialized data into the schema set up above, so it must run after either
        ' branch.
        GetSerializationData(info, context)
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf SchemaChanged
        AddHandler Tables.CollectionChanged, schemaChangedHandler
        AddHandler Relations.CollectionChanged, schemaChangedHandler
    End Sub

    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Sales_by_Category() As Sales_by_CategoryDataTable
        Get
            Return Me.tableSales_by_Category
        End Get
    End Property

    ''' <summary>
    ''' The base Clone copies the schema but not the private caches, so InitVars binds the clone's
    ''' fields to the clone's own table and columns.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        Dim cln As DsSalesbyCategory = CType(MyBase.Clone, DsSalesbyCategory)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Tables and relations are always rebuilt by InitClass or from the schema, so they are not
    ''' written out as designer content.
    ''' </summary>
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Reset clears all tables; the Remove notification then runs InitVars and leaves the cached
    ''' field Nothing until the table is re-added and InitVars runs at the end.
    ''' </summary>
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As XmlReader)
        Me.Reset()
        Dim ds As DataSet = New DataSet
        ' Reads both schema and data into a plain DataSet first, then merges them into this one
        ' with the same steps as the deserialization constructor.
        ds.ReadXml(reader)
        If Not (ds.Tables("Sales by Category") Is Nothing) Then
            Tables.Add(New Sales_by_CategoryDataTable(ds.Tables("Sales by Category")))
        End If
        Me.DataSetName = ds.DataSetName
        Me.Prefix = ds.Prefix
        Me.Namespace = ds.Namespace
        Me.Locale = ds.Locale
        Me.CaseSensitive = ds.CaseSensitive
        Me.EnforceConstraints = ds.EnforceConstraints
        Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
        InitVars()
    End Sub

    Protected Overrides Function GetSchemaSerializable() As System.Xml.Schema.XmlSchema
        Dim stream As System.IO.MemoryStream = New System.IO.MemoryStream
        WriteXmlSchema(New XmlTextWriter(stream, Nothing))
        ' Rewinds the stream that WriteXmlSchema has just filled; without this, XmlSchema.Read
        ' would start at the end and find nothing.
        stream.Position = 0
        Return System.Xml.Schema.XmlSchema.Read(New XmlTextReader(stream), Nothing)
    End Function

    ''' <summary>
    ''' Re-reads the table by name from Tables and, if it is found, has the table re-read its column
    ''' references too.
    ''' </summary>
    Friend Sub InitVars()
        Me.tableSales_by_Category = CType(Tables("Sales by Category"), Sales_by_CategoryDataTable)
        If Not (Me.tableSales_by_Category Is Nothing) Then
            Me.tableSales_by_Category.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Fixed settings for a newly built set: the en-US locale and case-insensitive string
    ''' comparison apply to sorting, filtering and Select on the table.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "DsSalesbyCategory"
        Me.Prefix = ""
        Me.Namespace = "http://www.tempuri.org/DsSalesbyCategory.xsd"
        Me.Locale = New System.Globalization.CultureInfo("en-US")
        Me.CaseSensitive = False
        Me.EnforceConstraints = True
        Me.tableSales_by_Category = New Sales_by_CategoryDataTable
        Tables.Add(Me.tableSales_by_Category)
    End Sub

    Private Function ShouldSerializeSales_by_Category() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Only removals matter: after a table is removed, the cached field is refreshed and may become
    ''' Nothing.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If e.Action = System.ComponentModel.CollectionChangeAction.Remove Then
            InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Signature for the four typed row events on the table.
    ''' </summary>
    Public Delegate Sub Sales_by_CategoryRowChangeEventHandler(ByVal sender As Object, ByVal e As Sales_by_CategoryRowChangeEvent)

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class Sales_by_CategoryDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        Public Event Sales_by_CategoryRowDeleting As Sales_by_CategoryRowChangeEventHandler

        Public Event Sales_by_CategoryRowDeleted As Sales_by_CategoryRowChangeEventHandler

        Public Event Sales_by_CategoryRowChanging As Sales_by_CategoryRowChangeEventHandler

        Public Event Sales_by_CategoryRowChanged As Sales_by_CategoryRowChangeEventHandler

        ''' <summary>
        ''' The four column fields are set by InitClass for a new table and by InitVars when the
        ''' columns come from a schema or a clone.
        ''' </summary>
        Private columnCategoryID As DataColumn

        Private columnCategoryName As DataColumn

        Private columnProductName As DataColumn

        Private columnProductSales As DataColumn

        Friend Sub New()
            MyBase.New("Sales by Category")
            InitClass()
        End Sub

        ''' <summary>
        ''' Copies only settings that differ from the source table's DataSet, so values the table
        ''' would inherit stay inherited; the source table must belong to a DataSet, or reading
        ''' table.DataSet throws.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table.TableName)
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

        ''' <summary>
        ''' Same as Rows.Count, so rows marked Deleted but not yet accepted are still counted.
        ''' </summary>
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

        ''' <summary>
        ''' An index outside the range of Rows throws from the underlying collection.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As Sales_by_CategoryRow
            Get
                Return CType(Me.Rows(index), Sales_by_CategoryRow)
            End Get
        End Property

        Public Sub AddSales_by_CategoryRow(ByVal row As Sales_by_CategoryRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Nothing in the first slot leaves CategoryID to the auto-increment column; with the
        ''' default seed 0 and step 1, the first row added this way gets CategoryID 0 and the next
        ''' gets 1.
        ''' </summary>
        Public Function AddSales_by_CategoryRow(ByVal CategoryName As String, ByVal ProductName As String, ByVal ProductSales As Decimal) As Sales_by_CategoryRow
            Dim rowSales_by_CategoryRow As Sales_by_CategoryRow = CType(Me.NewRow, Sales_by_CategoryRow)
            rowSales_by_CategoryRow.ItemArray = New Object() {Nothing, CategoryName, ProductName, ProductSales}
            Me.Rows.Add(rowSales_by_CategoryRow)
            Return rowSales_by_CategoryRow
        End Function

        ''' <summary>
        ''' Enumerates the untyped Rows collection, so each item must be cast to
        ''' Sales_by_CategoryRow.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        Public Overrides Function Clone() As DataTable
            Dim cln As Sales_by_CategoryDataTable = CType(MyBase.Clone, Sales_by_CategoryDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Looks up columns by name; a missing column leaves its field Nothing, and the row
        ''' property that uses it then fails.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnCategoryID = Me.Columns("CategoryID")
            Me.columnCategoryName = Me.Columns("CategoryName")
            Me.columnProductName = Me.Columns("ProductName")
            Me.columnProductSales = Me.Columns("ProductSales")
        End Sub

        Private Sub InitClass()
            Me.columnCategoryID = New DataColumn("CategoryID", GetType(Integer), Nothing, System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnCategoryID)
            Me.columnCategoryName = New DataColumn("CategoryName", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnCategoryName)
            Me.columnProductName = New DataColumn("ProductName", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnProductName)
            Me.columnProductSales = New DataColumn("ProductSales", GetType(Decimal), Nothing, System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnProductSales)
            ' CategoryID is generated on insert, so callers normally leave it unset.
            Me.columnCategoryID.AutoIncrement = True
        End Sub

        Public Function NewSales_by_CategoryRow() As Sales_by_CategoryRow
            Return CType(Me.NewRow, Sales_by_CategoryRow)
        End Function

        ''' <summary>
        ''' Called by NewRow, which is why every CType of NewRow to Sales_by_CategoryRow in this
        ''' class succeeds.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New Sales_by_CategoryRow(builder)
        End Function

        ''' <summary>
        ''' Lets DataTable build arrays of the typed row, for example in Select.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(Sales_by_CategoryRow)
        End Function

        ''' <summary>
        ''' The base handler runs first, so untyped RowChanged subscribers are notified before the
        ''' typed event; the Nothing check skips building event args when no typed handler is
        ''' attached.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If Not (Me.Sales_by_CategoryRowChangedEvent Is Nothing) Then
                RaiseEvent Sales_by_CategoryRowChanged(Me, New Sales_by_CategoryRowChangeEvent(CType(e.Row, Sales_by_CategoryRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' The same pattern as OnRowChanged, for the event raised before a change is applied.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If Not (Me.Sales_by_CategoryRowChangingEvent Is Nothing) Then
                RaiseEvent Sales_by_CategoryRowChanging(Me, New Sales_by_CategoryRowChangeEvent(CType(e.Row, Sales_by_CategoryRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' The same pattern for the event raised after a row is deleted.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If Not (Me.Sales_by_CategoryRowDeletedEvent Is Nothing) Then
                RaiseEvent Sales_by_CategoryRowDeleted(Me, New Sales_by_CategoryRowChangeEvent(CType(e.Row, Sales_by_CategoryRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' The same pattern for the event raised before a row is deleted.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If Not (Me.Sales_by_CategoryRowDeletingEvent Is Nothing) Then
                RaiseEvent Sales_by_CategoryRowDeleting(Me, New Sales_by_CategoryRowChangeEvent(CType(e.Row, Sales_by_CategoryRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Rows.Remove takes the row out of the table at once instead of marking it Deleted, so the
        ''' removal is not kept as a pending change.
        ''' </summary>
        Public Sub RemoveSales_by_CategoryRow(ByVal row As Sales_by_CategoryRow)
            Me.Rows.Remove(row)
        End Sub
    End Class

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class Sales_by_CategoryRow
        Inherits DataRow

        Private tableSales_by_Category As Sales_by_CategoryDataTable

        ''' <summary>
        ''' Rows are created only through the table's NewRowFromBuilder, so Me.Table is always the
        ''' typed table and the cast holds.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableSales_by_Category = CType(Me.Table, Sales_by_CategoryDataTable)
        End Sub

        ''' <summary>
        ''' Reading a DBNull value makes the cast throw InvalidCastException, which is rethrown as
        ''' StrongTypingException; call IsCategoryIDNull first when the value may be missing.
        ''' </summary>
        Public Property CategoryID() As Integer
            Get
                Try
                    Return CType(Me(Me.tableSales_by_Category.CategoryIDColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableSales_by_Category.CategoryIDColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Same DBNull rule as CategoryID; IsCategoryNameNull tells whether reading is possible.
        ''' </summary>
        Public Property CategoryName() As String
            Get
                Try
                    Return CType(Me(Me.tableSales_by_Category.CategoryNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableSales_by_Category.CategoryNameColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Same DBNull rule; check IsProductNameNull before reading.
        ''' </summary>
        Public Property ProductName() As String
            Get
                Try
                    Return CType(Me(Me.tableSales_by_Category.ProductNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableSales_by_Category.ProductNameColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Same DBNull rule; check IsProductSalesNull before reading a Decimal.
        ''' </summary>
        Public Property ProductSales() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableSales_by_Category.ProductSalesColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableSales_by_Category.ProductSalesColumn) = value
            End Set
        End Property

        Public Function IsCategoryIDNull() As Boolean
            Return Me.IsNull(Me.tableSales_by_Category.CategoryIDColumn)
        End Function

        ''' <summary>
        ''' Null is stored as DBNull.Value, which is what IsNull tests and what makes the typed
        ''' getter throw.
        ''' </summary>
        Public Sub SetCategoryIDNull()
            Me(Me.tableSales_by_Category.CategoryIDColumn) = System.Convert.DBNull
        End Sub

        Public Function IsCategoryNameNull() As Boolean
            Return Me.IsNull(Me.tableSales_by_Category.CategoryNameColumn)
        End Function

        Public Sub SetCategoryNameNull()
            Me(Me.tableSales_by_Category.CategoryNameColumn) = System.Convert.DBNull
        End Sub

        Public Function IsProductNameNull() As Boolean
            Return Me.IsNull(Me.tableSales_by_Category.ProductNameColumn)
        End Function

        Public Sub SetProductNameNull()
            Me(Me.tableSales_by_Category.ProductNameColumn) = System.Convert.DBNull
        End Sub

        Public Function IsProductSalesNull() As Boolean
            Return Me.IsNull(Me.tableSales_by_Category.ProductSalesColumn)
        End Function

        Public Sub SetProductSalesNull()
            Me(Me.tableSales_by_Category.ProductSalesColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Event data for the typed row events: the row affected and the DataRowAction taken from the
    ''' base event.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class Sales_by_CategoryRowChangeEvent
        Inherits EventArgs

        Private eventRow As Sales_by_CategoryRow

        Private eventAction As DataRowAction

        Public Sub New(ByVal row As Sales_by_CategoryRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As Sales_by_CategoryRow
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
End Class

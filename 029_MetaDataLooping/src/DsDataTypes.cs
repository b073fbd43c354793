/*
 * A typed ADO.NET DataSet with one table of fifteen columns of different .NET types, a row class
 * that reads and writes each column as a typed property, and typed row-change events. The outer
 * set builds or restores the table. The nested table creates or re-finds its DataColumn objects,
 * and rows reach those columns through the table's internal column properties. Every row the table
 * creates is built by NewRowFromBuilder as a DataTypesRow, which is why the casts in the indexer
 * and event code hold. The table's own four row events are forwarded to typed delegates that wrap
 * the row and action in a DataTypesRowChangeEvent. The cached table and column fields are state
 * shared across the classes, so they must be refreshed whenever the schema is rebuilt.
 */
namespace MetaDataLooping
{
    using Microsoft.VisualBasic.CompilerServices;
    using System;
    using System.Collections;
    using System.ComponentModel;
    using System.ComponentModel.Design.Serialization;
    using System.Data;
    using System.Diagnostics;
    using System.Globalization;
    using System.IO;
    using System.Runtime.CompilerServices;
    using System.Runtime.Serialization;
    using System.Xml;
    using System.Xml.Schema;

    /// <summary>
    /// Typed DataSet holding the single DataTypes table. Where the table comes from a serialized
    /// schema, an XML read or a clone, InitVars runs after it so the cached table and column fields
    /// point at live objects.
    /// </summary>
    [DesignerCategory("code"), ToolboxItem(true), DebuggerStepThrough, Serializable]
    public class DsDataTypes : DataSet
    {
        /// <summary>
        /// Cached reference to the typed table, returned by the DataTypes property. It is set
        /// directly by InitClass or looked up by name in InitVars, and it becomes null when no
        /// table named DataTypes is present.
        /// </summary>
        private DataTypesDataTable tableDataTypes;

        /// <summary>
        /// Builds the default schema from scratch and then subscribes to schema changes, so that
        /// removing a table or relation re-resolves the cached table.
        /// </summary>
        public DsDataTypes()
        {
            this.InitClass();
            // One handler instance serves both collections; SchemaChanged acts only on removals.
            CollectionChangeEventHandler handler = new CollectionChangeEventHandler(this.SchemaChanged);
            this.Tables.CollectionChanged += handler;
            this.Relations.CollectionChanged += handler;
        }

        /// <summary>
        /// Deserialization constructor. If the stream carries an "XmlSchema" string, the schema is
        /// rebuilt from it. Otherwise the default schema from InitClass is used. In both cases the
        /// row data is loaded afterwards by GetSerializationData.
        /// </summary>
        protected DsDataTypes(SerializationInfo info, StreamingContext context)
        {
            CollectionChangeEventHandler handler;
            // A null result here, meaning no schema text was stored, selects the InitClass branch
            // below.
            string str = StringType.FromObject(info.GetValue("XmlSchema", typeof(string)));
            if (str != null)
            {
                DataSet set = new DataSet();
                // The schema is read into a scratch DataSet so that its table and dataset-level
                // properties can be copied onto this typed instance before merging.
                set.ReadXmlSchema(new XmlTextReader(new StringReader(str)));
                if (set.Tables["DataTypes"] != null)
                {
                    // The wrapping constructor copies only table-level settings. The columns
                    // arrive through the Merge below, which matches this table by its name.
                    this.Tables.Add(new DataTypesDataTable(set.Tables["DataTypes"]));
                }
                this.DataSetName = set.DataSetName;
                this.Prefix = set.Prefix;
                this.Namespace = set.Namespace;
                this.Locale = set.Locale;
                this.CaseSensitive = set.CaseSensitive;
                this.EnforceConstraints = set.EnforceConstraints;
                // MissingSchemaAction.Add lets the merge add the DataTypes columns, and any other
                // tables in the schema, to this set. The preserveChanges value false lets incoming
                // values overwrite existing ones.
                this.Merge(set, false, MissingSchemaAction.Add);
                // Runs after the merge so the column lookups find the merged columns. If the
                // schema had no DataTypes table, the cached table stays null.
                this.InitVars();
            }
            else
            {
                this.InitClass();
            }
            // Loads the serialized rows only after the schema exists, so the data has columns to
            // fill.
            this.GetSerializationData(info, context);
            // Handlers are attached last, so tables added while the schema is being restored raise
            // nothing here.
            handler = new CollectionChangeEventHandler(this.SchemaChanged);
            this.Tables.CollectionChanged += handler;
            this.Relations.CollectionChanged += handler;
        }

        /// <summary>
        /// base.Clone copies the schema without rows into a new instance of this same type, which
        /// makes the cast valid. Its cached table and column fields must then be re-pointed at the
        /// clone's own objects.
        /// </summary>
        public override DataSet Clone()
        {
            DsDataTypes types = (DsDataTypes) base.Clone();
            types.InitVars();
            return types;
        }

        /// <summary>
        /// Default schema for a new set: a fixed en-US locale, case-insensitive string comparisons
        /// and enforced constraints.
        /// </summary>
        private void InitClass()
        {
            this.DataSetName = "DsDataTypes";
            this.Prefix = "";
            this.Namespace = "http://www.tempuri.org/DsDataTypes.xsd";
            this.Locale = new CultureInfo("en-US");
            this.CaseSensitive = false;
            this.EnforceConstraints = true;
            // The table's constructor runs its own InitClass, which creates and caches every
            // column, so no InitVars call is needed on this path.
            this.tableDataTypes = new DataTypesDataTable();
            this.Tables.Add(this.tableDataTypes);
        }

        /// <summary>
        /// Re-finds the typed table by name and then has it re-find its columns. A table named
        /// DataTypes must be a DataTypesDataTable, as the cast requires.
        /// </summary>
        internal void InitVars()
        {
            this.tableDataTypes = (DataTypesDataTable) this.Tables["DataTypes"];
            // The null check covers schemas or removals that leave no DataTypes table; the
            // DataTypes property then returns null.
            if (this.tableDataTypes != null)
            {
                this.tableDataTypes.InitVars();
            }
        }

        /// <summary>
        /// Only Remove actions refresh the cache, so that after the table is removed DataTypes
        /// returns null instead of a detached table. Add and Refresh actions are ignored.
        /// </summary>
        private void SchemaChanged(object sender, CollectionChangeEventArgs e)
        {
            if (e.Action == CollectionChangeAction.Remove)
            {
                this.InitVars();
            }
        }

        /// <summary>
        /// Produces the schema as an XmlSchema object by writing it to a memory stream and reading
        /// it back. The null encoding makes the writer use UTF-8.
        /// </summary>
        protected override XmlSchema GetSchemaSerializable()
        {
            MemoryStream stream = new MemoryStream();
            this.WriteXmlSchema(new XmlTextWriter(stream, null));
            // Rewinds the stream so the reader starts at the schema's first byte; without this it
            // would start at the end and find no content.
            stream.Position = 0L;
            return XmlSchema.Read(new XmlTextReader(stream), null);
        }

        /// <summary>
        /// Returning false keeps designer code serialization from writing out the DataTypes
        /// property; the table is recreated by InitClass instead.
        /// </summary>
        private bool ShouldSerializeDataTypes()
        {
            return false;
        }

        /// <summary>
        /// Returning false skips designer serialization of Relations, since this schema defines
        /// none and builds its own structure in code.
        /// </summary>
        protected override bool ShouldSerializeRelations()
        {
            return false;
        }

        /// <summary>
        /// Returning false skips designer serialization of Tables; the typed table comes from
        /// InitClass rather than from serialized designer code.
        /// </summary>
        protected override bool ShouldSerializeTables()
        {
            return false;
        }

        /// <summary>
        /// XML read path. It mirrors the deserialization constructor, but ReadXml loads both schema
        /// and rows into the scratch set, so the Merge brings the data in as well.
        /// </summary>
        protected override void ReadXmlSerializable(XmlReader reader)
        {
            // Reset clears the tables built by the constructor first. Otherwise, adding a second
            // table named DataTypes below would collide with the existing one.
            this.Reset();
            DataSet set = new DataSet();
            set.ReadXml(reader);
            if (set.Tables["DataTypes"] != null)
            {
                this.Tables.Add(new DataTypesDataTable(set.Tables["DataTypes"]));
            }
            this.DataSetName = set.DataSetName;
            this.Prefix = set.Prefix;
            this.Namespace = set.Namespace;
            this.Locale = set.Locale;
            this.CaseSensitive = set.CaseSensitive;
            this.EnforceConstraints = set.EnforceConstraints;
            this.Merge(set, false, MissingSchemaAction.Add);
            // Re-caches the table and columns after the merge, so the typed accessors use the
            // newly merged objects.
            this.InitVars();
        }

        /// <summary>
        /// Content visibility makes the designer serialize the table's contents instead of the
        /// reference, and Browsable(false) hides it from property grids. The value can be null
        /// after the table is removed.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content), Browsable(false)]
        public DataTypesDataTable DataTypes
        {
            get
            {
                return this.tableDataTypes;
            }
        }

        /// <summary>
        /// Typed table that owns the column definitions and four typed row events. It also
        /// implements IEnumerable so that foreach can walk its rows directly.
        /// </summary>
        [DebuggerStepThrough]
        public class DataTypesDataTable : DataTable, IEnumerable
        {
            /// <summary>
            /// Backing delegates for the typed events. Each stays null until a handler subscribes,
            /// and each is checked for null before it is raised.
            /// </summary>
            private DataTypesRowChangeEventHandler DataTypesRowDeletingEvent;
            private DataTypesRowChangeEventHandler DataTypesRowDeletedEvent;
            private DataTypesRowChangeEventHandler DataTypesRowChangingEvent;
            private DataTypesRowChangeEventHandler DataTypesRowChangedEvent;
            /// <summary>
            /// Cached columns, filled by InitClass for a new table or by InitVars after a schema
            /// rebuild or clone. Row accessors index by these objects, so a field left null breaks
            /// the matching row property.
            /// </summary>
            private DataColumn columnautonumber;
            private DataColumn column_byte;
            private DataColumn columncurrency;
            private DataColumn columndatetime;
            private DataColumn column_decimal;
            private DataColumn column_double;
            private DataColumn columnhyperlink;
            private DataColumn column_integer;
            private DataColumn columnlonginteger;
            private DataColumn columnmemo;
            private DataColumn columnoleobject;
            private DataColumn columnreplicationid;
            private DataColumn column_single;
            private DataColumn column_text;
            private DataColumn columnyesno;

            /// <summary>
            /// Synchronized accessors lock on this table instance, so concurrent subscribe and
            /// unsubscribe calls cannot lose each other's delegates. Combine and Remove return a
            /// new delegate that replaces the field.
            /// </summary>
            public virtual event DataTypesRowChangeEventHandler DataTypesRowChanged
            {
                [MethodImpl(MethodImplOptions.Synchronized)]
                add
                {
                    this.DataTypesRowChangedEvent = (DataTypesRowChangeEventHandler) Delegate.Combine(this.DataTypesRowChangedEvent, value);
                }
                [MethodImpl(MethodImplOptions.Synchronized)]
                remove
                {
                    this.DataTypesRowChangedEvent = (DataTypesRowChangeEventHandler) Delegate.Remove(this.DataTypesRowChangedEvent, value);
                }
            }

            /// <summary>
            /// Same locked combine and remove pattern as DataTypesRowChanged, for the event raised
            /// before a row change is committed.
            /// </summary>
            public virtual event DataTypesRowChangeEventHandler DataTypesRowChanging
            {
                [MethodImpl(MethodImplOptions.Synchronized)]
                add
                {
                    this.DataTypesRowChangingEvent = (DataTypesRowChangeEventHandler) Delegate.Combine(this.DataTypesRowChangingEvent, value);
                }
                [MethodImpl(MethodImplOptions.Synchronized)]
                remove
                {
                    this.DataTypesRowChangingEvent = (DataTypesRowChangeEventHandler) Delegate.Remove(this.DataTypesRowChangingEvent, value);
                }
            }

            /// <summary>
            /// Same pattern for the event raised after a row is deleted.
            /// </summary>
            public virtual event DataTypesRowChangeEventHandler DataTypesRowDeleted
            {
                [MethodImpl(MethodImplOptions.Synchronized)]
                add
                {
                    this.DataTypesRowDeletedEvent = (DataTypesRowChangeEventHandler) Delegate.Combine(this.DataTypesRowDeletedEvent, value);
                }
                [MethodImpl(MethodImplOptions.Synchronized)]
                remove
                {
                    this.DataTypesRowDeletedEvent = (DataTypesRowChangeEventHandler) Delegate.Remove(this.DataTypesRowDeletedEvent, value);
                }
            }

            /// <summary>
            /// Same pattern for the event raised before a row is deleted.
            /// </summary>
            public virtual event DataTypesRowChangeEventHandler DataTypesRowDeleting
            {
                [MethodImpl(MethodImplOptions.Synchronized)]
                add
                {
                    this.DataTypesRowDeletingEvent = (DataTypesRowChangeEventHandler) Delegate.Combine(this.DataTypesRowDeletingEvent, value);
                }
                [MethodImpl(MethodImplOptions.Synchronized)]
                remove
                {
                    this.DataTypesRowDeletingEvent = (DataTypesRowChangeEventHandler) Delegate.Remove(this.DataTypesRowDeletingEvent, value);
                }
            }

            /// <summary>
            /// The table name must stay "DataTypes", because the outer set finds the table by that
            /// name in InitVars and in both restore paths.
            /// </summary>
            internal DataTypesDataTable() : base("DataTypes")
            {
                this.InitClass();
            }

            /// <summary>
            /// Wraps a table read from a schema by copying only table-level settings, never columns
            /// or rows. The source table must belong to a DataSet, because its settings are
            /// compared against that set's settings.
            /// </summary>
            internal DataTypesDataTable(DataTable table) : base(table.TableName)
            {
                // Case sensitivity is copied only when it differs from the source set. A matching
                // value is left to be inherited from whichever set this table joins.
                if (!(table.CaseSensitive == table.DataSet.CaseSensitive))
                {
                    this.CaseSensitive = table.CaseSensitive;
                }
                // Locales are compared by name with a binary comparison (false selects binary, not
                // text, comparison). Example: table "en-US" and set "en-US" compare equal, so no
                // locale is set here and the table follows its new set's locale.
                if (StringType.StrCmp(table.Locale.ToString(), table.DataSet.Locale.ToString(), false) != 0)
                {
                    this.Locale = table.Locale;
                }
                // Same rule for the namespace: it is copied only when the table overrides its
                // set's namespace.
                if (StringType.StrCmp(table.Namespace, table.DataSet.Namespace, false) != 0)
                {
                    this.Namespace = table.Namespace;
                }
                // Prefix, MinimumCapacity and DisplayExpression are copied unconditionally.
                this.Prefix = table.Prefix;
                this.MinimumCapacity = table.MinimumCapacity;
                this.DisplayExpression = table.DisplayExpression;
            }

            /// <summary>
            /// Equals Rows.Count, which still includes rows in the Deleted state until changes are
            /// accepted.
            /// </summary>
            [Browsable(false)]
            public int Count
            {
                get
                {
                    return base.Rows.Count;
                }
            }

            /// <summary>
            /// The cast holds because NewRowFromBuilder creates only DataTypesRow objects. An index
            /// outside 0..Count-1 throws from the underlying Rows collection.
            /// </summary>
            public DataTypesRow this[int index]
            {
                get
                {
                    return (DataTypesRow) base.Rows[index];
                }
            }

            /// <summary>
            /// These internal column accessors are the route by which DataTypesRow reaches its
            /// columns; they return whatever InitClass or InitVars last cached.
            /// </summary>
            internal DataColumn autonumberColumn
            {
                get
                {
                    return this.columnautonumber;
                }
            }

            internal DataColumn _byteColumn
            {
                get
                {
                    return this.column_byte;
                }
            }

            internal DataColumn currencyColumn
            {
                get
                {
                    return this.columncurrency;
                }
            }

            internal DataColumn datetimeColumn
            {
                get
                {
                    return this.columndatetime;
                }
            }

            internal DataColumn _decimalColumn
            {
                get
                {
                    return this.column_decimal;
                }
            }

            internal DataColumn _doubleColumn
            {
                get
                {
                    return this.column_double;
                }
            }

            internal DataColumn hyperlinkColumn
            {
                get
                {
                    return this.columnhyperlink;
                }
            }

            internal DataColumn _integerColumn
            {
                get
                {
                    return this.column_integer;
                }
            }

            internal DataColumn longintegerColumn
            {
                get
                {
                    return this.columnlonginteger;
                }
            }

            internal DataColumn memoColumn
            {
                get
                {
                    return this.columnmemo;
                }
            }

            internal DataColumn oleobjectColumn
            {
                get
                {
                    return this.columnoleobject;
                }
            }

            internal DataColumn replicationidColumn
            {
                get
                {
                    return this.columnreplicationid;
                }
            }

            internal DataColumn _singleColumn
            {
                get
                {
                    return this.column_single;
                }
            }

            internal DataColumn _textColumn
            {
                get
                {
                    return this.column_text;
                }
            }

            internal DataColumn yesnoColumn
            {
                get
                {
                    return this.columnyesno;
                }
            }

            /// <summary>
            /// The row must come from this table's NewRow or NewDataTypesRow and must not already
            /// be attached, otherwise Rows.Add throws.
            /// </summary>
            public void AddDataTypesRow(DataTypesRow row)
            {
                base.Rows.Add(row);
            }

            /// <summary>
            /// Parameters follow the column order from InitClass, minus autonumber, which is left
            /// to the table's auto-increment.
            /// </summary>
            public DataTypesRow AddDataTypesRow(byte _byte, decimal currency, DateTime datetime, decimal _decimal, double _double, string hyperlink, short _integer, int longinteger, string memo, byte[] oleobject, Guid replicationid, float _single, string _text, bool yesno)
            {
                DataTypesRow row = (DataTypesRow) this.NewRow();
                // ItemArray assigns values by position, so this array must match the column order
                // in InitClass. The null in slot 0 keeps the autonumber column's generated value;
                // with the default seed 0 and step 1, the first row added gets 0, then 1.
                row.ItemArray = new object[] { null, _byte, currency, datetime, _decimal, _double, hyperlink, _integer, longinteger, memo, oleobject, replicationid, _single, _text, yesno };
                this.Rows.Add(row);
                return row;
            }

            /// <summary>
            /// Returns the untyped Rows enumerator; each item it yields is a DataTypesRow.
            /// </summary>
            public IEnumerator GetEnumerator()
            {
                return base.Rows.GetEnumerator();
            }

            /// <summary>
            /// base.Clone copies the columns into a new table of this type. InitVars then points
            /// the clone's cached fields at its own columns rather than at this table's.
            /// </summary>
            public override DataTable Clone()
            {
                DsDataTypes.DataTypesDataTable table = (DsDataTypes.DataTypesDataTable) base.Clone();
                table.InitVars();
                return table;
            }

            /// <summary>
            /// Looks each column up by name. A name missing from the schema leaves its field null,
            /// because the name indexer returns null rather than throwing.
            /// </summary>
            internal void InitVars()
            {
                this.columnautonumber = base.Columns["autonumber"];
                this.column_byte = base.Columns["byte"];
                this.columncurrency = base.Columns["currency"];
                this.columndatetime = base.Columns["datetime"];
                this.column_decimal = base.Columns["decimal"];
                this.column_double = base.Columns["double"];
                this.columnhyperlink = base.Columns["hyperlink"];
                this.column_integer = base.Columns["integer"];
                this.columnlonginteger = base.Columns["longinteger"];
                this.columnmemo = base.Columns["memo"];
                this.columnoleobject = base.Columns["oleobject"];
                this.columnreplicationid = base.Columns["replicationid"];
                this.column_single = base.Columns["single"];
                this.column_text = base.Columns["text"];
                this.columnyesno = base.Columns["yesno"];
            }

            private void InitClass()
            {
                // Each column is created with no expression and Element mapping, so it is written
                // as a child element in XML. The Add order sets the positional order that
                // AddDataTypesRow relies on.
                this.columnautonumber = new DataColumn("autonumber", typeof(int), null, MappingType.Element);
                base.Columns.Add(this.columnautonumber);
                this.column_byte = new DataColumn("byte", typeof(byte), null, MappingType.Element);
                base.Columns.Add(this.column_byte);
                this.columncurrency = new DataColumn("currency", typeof(decimal), null, MappingType.Element);
                base.Columns.Add(this.columncurrency);
                this.columndatetime = new DataColumn("datetime", typeof(DateTime), null, MappingType.Element);
                base.Columns.Add(this.columndatetime);
                this.column_decimal = new DataColumn("decimal", typeof(decimal), null, MappingType.Element);
                base.Columns.Add(this.column_decimal);
                this.column_double = new DataColumn("double", typeof(double), null, MappingType.Element);
                base.Columns.Add(this.column_double);
                this.columnhyperlink = new DataColumn("hyperlink", typeof(string), null, MappingType.Element);
                base.Columns.Add(this.columnhyperlink);
                this.column_integer = new DataColumn("integer", typeof(short), null, MappingType.Element);
                base.Columns.Add(this.column_integer);
                this.columnlonginteger = new DataColumn("longinteger", typeof(int), null, MappingType.Element);
                base.Columns.Add(this.columnlonginteger);
                this.columnmemo = new DataColumn("memo", typeof(string), null, MappingType.Element);
                base.Columns.Add(this.columnmemo);
                this.columnoleobject = new DataColumn("oleobject", typeof(byte[]), null, MappingType.Element);
                base.Columns.Add(this.columnoleobject);
                this.columnreplicationid = new DataColumn("replicationid", typeof(Guid), null, MappingType.Element);
                base.Columns.Add(this.columnreplicationid);
                this.column_single = new DataColumn("single", typeof(float), null, MappingType.Element);
                base.Columns.Add(this.column_single);
                this.column_text = new DataColumn("text", typeof(string), null, MappingType.Element);
                base.Columns.Add(this.column_text);
                this.columnyesno = new DataColumn("yesno", typeof(bool), null, MappingType.Element);
                base.Columns.Add(this.columnyesno);
                // Only autonumber generates values, using the default seed and step. No column has
                // AllowDBNull turned off, so every column accepts DBNull by default, which the
                // Set...Null methods rely on.
                this.columnautonumber.AutoIncrement = true;
            }

            /// <summary>
            /// Returns a detached row that has this table's schema; it joins the table only after
            /// AddDataTypesRow or Rows.Add.
            /// </summary>
            public DataTypesRow NewDataTypesRow()
            {
                return (DataTypesRow) this.NewRow();
            }

            /// <summary>
            /// Every row this table creates, whether through NewRow, loading or merging, is built
            /// here, so every row in the table is a DataTypesRow.
            /// </summary>
            protected override DataRow NewRowFromBuilder(DataRowBuilder builder)
            {
                return new DataTypesRow(builder);
            }

            /// <summary>
            /// Reports the typed row class, so arrays of rows created by the table are typed to
            /// match.
            /// </summary>
            protected override Type GetRowType()
            {
                return typeof(DsDataTypes.DataTypesRow);
            }

            /// <summary>
            /// The base method is called first, so plain RowChanged handlers run before typed ones.
            /// The typed event gets this table as sender and the same row and action.
            /// </summary>
            protected override void OnRowChanged(DataRowChangeEventArgs e)
            {
                base.OnRowChanged(e);
                if (this.DataTypesRowChangedEvent != null)
                {
                    this.DataTypesRowChangedEvent(this, new DataTypesRowChangeEvent((DsDataTypes.DataTypesRow) e.Row, e.Action));
                }
            }

            /// <summary>
            /// Same forwarding as OnRowChanged, but before the change is committed. An exception
            /// from a typed handler propagates from here to the code making the change.
            /// </summary>
            protected override void OnRowChanging(DataRowChangeEventArgs e)
            {
                base.OnRowChanging(e);
                if (this.DataTypesRowChangingEvent != null)
                {
                    this.DataTypesRowChangingEvent(this, new DataTypesRowChangeEvent((DsDataTypes.DataTypesRow) e.Row, e.Action));
                }
            }

            /// <summary>
            /// Forwards deletion after it has happened. The row is then in the Deleted state, so
            /// reading its current values through the typed properties throws.
            /// </summary>
            protected override void OnRowDeleted(DataRowChangeEventArgs e)
            {
                base.OnRowDeleted(e);
                if (this.DataTypesRowDeletedEvent != null)
                {
                    this.DataTypesRowDeletedEvent(this, new DsDataTypes.DataTypesRowChangeEvent((DataTypesRow) e.Row, e.Action));
                }
            }

            /// <summary>
            /// Forwards deletion before it happens, while the row's values can still be read.
            /// </summary>
            protected override void OnRowDeleting(DataRowChangeEventArgs e)
            {
                base.OnRowDeleting(e);
                if (this.DataTypesRowDeletingEvent != null)
                {
                    this.DataTypesRowDeletingEvent(this, new DataTypesRowChangeEvent((DataTypesRow) e.Row, e.Action));
                }
            }

            /// <summary>
            /// Rows.Remove acts like Delete followed by AcceptChanges, so the row disappears at
            /// once and leaves no pending delete for later update processing.
            /// </summary>
            public void RemoveDataTypesRow(DataTypesRow row)
            {
                base.Rows.Remove(row);
            }
        }

        /// <summary>
        /// Typed row that gives each column a strongly typed property plus methods to test and set
        /// DBNull.
        /// </summary>
        [DebuggerStepThrough]
        public class DataTypesRow : DataRow
        {
            /// <summary>
            /// Owning table captured once at construction; every accessor goes through its cached
            /// column fields.
            /// </summary>
            private DataTypesDataTable tableDataTypes;

            /// <summary>
            /// The builder comes from the table's NewRowFromBuilder; the cast is valid because only
            /// DataTypesDataTable creates these rows.
            /// </summary>
            internal DataTypesRow(DataRowBuilder rb) : base(rb)
            {
                this.tableDataTypes = (DataTypesDataTable) this.Table;
            }

            /// <summary>
            /// Each Set...Null method stores DBNull in its column. Rows read and write by
            /// DataColumn object, so a null cached column makes these calls fail.
            /// </summary>
            public void Set_byteNull()
            {
                this[this.tableDataTypes._byteColumn] = Convert.DBNull;
            }

            public void Set_decimalNull()
            {
                this[this.tableDataTypes._decimalColumn] = Convert.DBNull;
            }

            public void Set_doubleNull()
            {
                this[this.tableDataTypes._doubleColumn] = Convert.DBNull;
            }

            public void Set_integerNull()
            {
                this[this.tableDataTypes._integerColumn] = Convert.DBNull;
            }

            public void Set_singleNull()
            {
                this[this.tableDataTypes._singleColumn] = Convert.DBNull;
            }

            public void Set_textNull()
            {
                this[this.tableDataTypes._textColumn] = Convert.DBNull;
            }

            public void SetautonumberNull()
            {
                this[this.tableDataTypes.autonumberColumn] = Convert.DBNull;
            }

            public void SetcurrencyNull()
            {
                this[this.tableDataTypes.currencyColumn] = Convert.DBNull;
            }

            public void SetdatetimeNull()
            {
                this[this.tableDataTypes.datetimeColumn] = Convert.DBNull;
            }

            public void SethyperlinkNull()
            {
                this[this.tableDataTypes.hyperlinkColumn] = Convert.DBNull;
            }

            public void SetlongintegerNull()
            {
                this[this.tableDataTypes.longintegerColumn] = Convert.DBNull;
            }

            public void SetmemoNull()
            {
                this[this.tableDataTypes.memoColumn] = Convert.DBNull;
            }

            public void SetoleobjectNull()
            {
                this[this.tableDataTypes.oleobjectColumn] = Convert.DBNull;
            }

            public void SetreplicationidNull()
            {
                this[this.tableDataTypes.replicationidColumn] = Convert.DBNull;
            }

            public void SetyesnoNull()
            {
                this[this.tableDataTypes.yesnoColumn] = Convert.DBNull;
            }

            /// <summary>
            /// Each Is...Null method reports whether its column holds DBNull. Calling it first
            /// avoids the StrongTypingException that the typed getter throws on DBNull.
            /// </summary>
            public bool Is_byteNull()
            {
                return this.IsNull(this.tableDataTypes._byteColumn);
            }

            public bool Is_decimalNull()
            {
                return this.IsNull(this.tableDataTypes._decimalColumn);
            }

            public bool Is_doubleNull()
            {
                return this.IsNull(this.tableDataTypes._doubleColumn);
            }

            public bool Is_integerNull()
            {
                return this.IsNull(this.tableDataTypes._integerColumn);
            }

            public bool Is_singleNull()
            {
                return this.IsNull(this.tableDataTypes._singleColumn);
            }

            public bool Is_textNull()
            {
                return this.IsNull(this.tableDataTypes._textColumn);
            }

            public bool IsautonumberNull()
            {
                return this.IsNull(this.tableDataTypes.autonumberColumn);
            }

            public bool IscurrencyNull()
            {
                return this.IsNull(this.tableDataTypes.currencyColumn);
            }

            public bool IsdatetimeNull()
            {
                return this.IsNull(this.tableDataTypes.datetimeColumn);
            }

            public bool IshyperlinkNull()
            {
                return this.IsNull(this.tableDataTypes.hyperlinkColumn);
            }

            public bool IslongintegerNull()
            {
                return this.IsNull(this.tableDataTypes.longintegerColumn);
            }

            public bool IsmemoNull()
            {
                return this.IsNull(this.tableDataTypes.memoColumn);
            }

            public bool IsoleobjectNull()
            {
                return this.IsNull(this.tableDataTypes.oleobjectColumn);
            }

            public bool IsreplicationidNull()
            {
                return this.IsNull(this.tableDataTypes.replicationidColumn);
            }

            public bool IsyesnoNull()
            {
                return this.IsNull(this.tableDataTypes.yesnoColumn);
            }

            public byte _byte
            {
                get
                {
                    byte num;
                    try
                    {
                        // The value is converted through the VB runtime's byte conversion. Any
                        // InvalidCastException, such as from DBNull, is caught below.
                        num = ByteType.FromObject(this[this.tableDataTypes._byteColumn]);
                    }
                    catch (InvalidCastException exception1)
                    {
                        // Records the exception in the VB error state, then rethrows it as
                        // StrongTypingException with the original as inner exception. Every typed
                        // getter in this class follows this pattern.
                        ProjectData.SetProjectError(exception1);
                        throw new StrongTypingException("Cannot get value because it is DBNull.", exception1);
                    }
                    return num;
                }
                set
                {
                    // The stored value is checked against the column's byte type by the DataRow
                    // indexer, which raises the table's change events.
                    this[this.tableDataTypes._byteColumn] = value;
                }
            }

            public decimal _decimal
            {
                get
                {
                    decimal num;
                    try
                    {
                        // Decimal conversion uses the same catch-and-rethrow on DBNull as _byte.
                        num = DecimalType.FromObject(this[this.tableDataTypes._decimalColumn]);
                    }
                    catch (InvalidCastException exception1)
                    {
                        ProjectData.SetProjectError(exception1);
                        throw new StrongTypingException("Cannot get value because it is DBNull.", exception1);
                    }
                    return num;
                }
                set
                {
                    this[this.tableDataTypes._decimalColumn] = value;
                }
            }

            public double _double
            {
                get
                {
                    double num;
                    try
                    {
                        // Double conversion, with the same DBNull handling.
                        num = DoubleType.FromObject(this[this.tableDataTypes._doubleColumn]);
                    }
                    catch (InvalidCastException exception1)
                    {
                        ProjectData.SetProjectError(exception1);
                        throw new StrongTypingException("Cannot get value because it is DBNull.", exception1);
                    }
                    return num;
                }
                set
                {
                    this[this.tableDataTypes._doubleColumn] = value;
                }
            }

            public short _integer
            {
                get
                {
                    short num;
                    try
                    {
                        // The integer column is typed short, so values are converted to short
                        // rather than int.
                        num = ShortType.FromObject(this[this.tableDataTypes._integerColumn]);
                    }
                    catch (InvalidCastException exception1)
                    {
                        ProjectData.SetProjectError(exception1);
                        throw new StrongTypingException("Cannot get value because it is DBNull.", exception1);
                    }
                    return num;
                }
                set
                {
                    this[this.tableDataTypes._integerColumn] = value;
                }
            }

            public float _single
            {
                get
                {
                    float num;
                    try
                    {
                        // Single-precision conversion, with the same DBNull handling.
                        num = SingleType.FromObject(this[this.tableDataTypes._singleColumn]);
                    }
                    catch (InvalidCastException exception1)
                    {
                        ProjectData.SetProjectError(exception1);
                        throw new StrongTypingException("Cannot get value because it is DBNull.", exception1);
                    }
                    return num;
                }
                set
                {
                    this[this.tableDataTypes._singleColumn] = value;
                }
            }

            public string _text
            {
                get
                {
                    string str;
                    try
                    {
                        // String conversion; DBNull still ends in StrongTypingException, not an
                        // empty string.
                        str = StringType.FromObject(this[this.tableDataTypes._textColumn]);
                    }
                    catch (InvalidCastException exception1)
                    {
                        ProjectData.SetProjectError(exception1);
                        throw new StrongTypingException("Cannot get value because it is DBNull.", exception1);
                    }
                    return str;
                }
                set
                {
                    this[this.tableDataTypes._textColumn] = value;
                }
            }

            public int autonumber
            {
                get
                {
                    int num;
                    try
                    {
                        // Reads the auto-increment value. Writing this property overrides the
                        // generated number for this row only.
                        num = IntegerType.FromObject(this[this.tableDataTypes.autonumberColumn]);
                    }
                    catch (InvalidCastException exception1)
                    {
                        ProjectData.SetProjectError(exception1);
                        throw new StrongTypingException("Cannot get value because it is DBNull.", exception1);
                    }
                    return num;
                }
                set
                {
                    this[this.tableDataTypes.autonumberColumn] = value;
                }
            }

            public decimal currency
            {
                get
                {
                    decimal num;
                    try
                    {
                        // Currency is stored as decimal and read back the same way as _decimal.
                        num = DecimalType.FromObject(this[this.tableDataTypes.currencyColumn]);
                    }
                    catch (InvalidCastException exception1)
                    {
                        ProjectData.SetProjectError(exception1);
                        throw new StrongTypingException("Cannot get value because it is DBNull.", exception1);
                    }
                    return num;
                }
                set
                {
                    this[this.tableDataTypes.currencyColumn] = value;
                }
            }

            public DateTime datetime
            {
                get
                {
                    DateTime time;
                    try
                    {
                        // DateTime conversion through the VB runtime, with the same DBNull
                        // handling.
                        time = DateType.FromObject(this[this.tableDataTypes.datetimeColumn]);
                    }
                    catch (InvalidCastException exception1)
                    {
                        ProjectData.SetProjectError(exception1);
                        throw new StrongTypingException("Cannot get value because it is DBNull.", exception1);
                    }
                    return time;
                }
                set
                {
                    this[this.tableDataTypes.datetimeColumn] = value;
                }
            }

            public string hyperlink
            {
                get
                {
                    string str;
                    try
                    {
                        // String conversion, identical to _text and memo.
                        str = StringType.FromObject(this[this.tableDataTypes.hyperlinkColumn]);
                    }
                    catch (InvalidCastException exception1)
                    {
                        ProjectData.SetProjectError(exception1);
                        throw new StrongTypingException("Cannot get value because it is DBNull.", exception1);
                    }
                    return str;
                }
                set
                {
                    this[this.tableDataTypes.hyperlinkColumn] = value;
                }
            }

            public int longinteger
            {
                get
                {
                    int num;
                    try
                    {
                        // The longinteger column holds a 32-bit int, unlike the 16-bit integer
                        // column.
                        num = IntegerType.FromObject(this[this.tableDataTypes.longintegerColumn]);
                    }
                    catch (InvalidCastException exception1)
                    {
                        ProjectData.SetProjectError(exception1);
                        throw new StrongTypingException("Cannot get value because it is DBNull.", exception1);
                    }
                    return num;
                }
                set
                {
                    this[this.tableDataTypes.longintegerColumn] = value;
                }
            }

            public string memo
            {
                get
                {
                    string str;
                    try
                    {
                        // String conversion, identical to _text and hyperlink.
                        str = StringType.FromObject(this[this.tableDataTypes.memoColumn]);
                    }
                    catch (InvalidCastException exception1)
                    {
                        ProjectData.SetProjectError(exception1);
                        throw new StrongTypingException("Cannot get value because it is DBNull.", exception1);
                    }
                    return str;
                }
                set
                {
                    this[this.tableDataTypes.memoColumn] = value;
                }
            }

            public byte[] oleobject
            {
                get
                {
                    byte[] buffer;
                    try
                    {
                        // A direct cast instead of a runtime conversion: casting DBNull to byte[]
                        // throws InvalidCastException, which is caught below.
                        buffer = (byte[]) this[this.tableDataTypes.oleobjectColumn];
                    }
                    catch (InvalidCastException exception1)
                    {
                        ProjectData.SetProjectError(exception1);
                        throw new StrongTypingException("Cannot get value because it is DBNull.", exception1);
                    }
                    return buffer;
                }
                set
                {
                    this[this.tableDataTypes.oleobjectColumn] = value;
                }
            }

            public Guid replicationid
            {
                get
                {
                    Guid guid;
                    try
                    {
                        // Unboxing DBNull to Guid throws InvalidCastException, which is turned
                        // into StrongTypingException below.
                        guid = (Guid) this[this.tableDataTypes.replicationidColumn];
                    }
                    catch (InvalidCastException exception1)
                    {
                        ProjectData.SetProjectError(exception1);
                        throw new StrongTypingException("Cannot get value because it is DBNull.", exception1);
                    }
                    return guid;
                }
                set
                {
                    this[this.tableDataTypes.replicationidColumn] = value;
                }
            }

            public bool yesno
            {
                get
                {
                    bool flag;
                    try
                    {
                        // Boolean conversion, with the same DBNull handling.
                        flag = BooleanType.FromObject(this[this.tableDataTypes.yesnoColumn]);
                    }
                    catch (InvalidCastException exception1)
                    {
                        ProjectData.SetProjectError(exception1);
                        throw new StrongTypingException("Cannot get value because it is DBNull.", exception1);
                    }
                    return flag;
                }
                set
                {
                    this[this.tableDataTypes.yesnoColumn] = value;
                }
            }
        }

        /// <summary>
        /// Event data passed to the typed row events. It pairs the affected row with the action
        /// from the underlying DataTable event, and a new instance is created for each raise.
        /// </summary>
        [DebuggerStepThrough]
        public class DataTypesRowChangeEvent : EventArgs
        {
            private DsDataTypes.DataTypesRow eventRow;
            private DataRowAction eventAction;

            public DataTypesRowChangeEvent(DsDataTypes.DataTypesRow row, DataRowAction action)
            {
                this.eventRow = row;
                this.eventAction = action;
            }

            public DsDataTypes.DataTypesRow Row
            {
                get
                {
                    return this.eventRow;
                }
            }

            public DataRowAction Action
            {
                get
                {
                    return this.eventAction;
                }
            }
        }

        /// <summary>
        /// Signature for all four typed row events; the sender is the DataTypesDataTable that
        /// raised the event.
        /// </summary>
        public delegate void DataTypesRowChangeEventHandler(object sender, DsDataTypes.DataTypesRowChangeEvent e);
    }
}

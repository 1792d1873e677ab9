/*
 * A typed DataSet with one table of twelve columns, built from a nested strongly typed table
 * class, row class, event-args class and delegate. The dataset either creates its table from code
 * in InitClass, or rebuilds it from a serialized schema or from XML by loading a plain DataSet and
 * merging it in. After any rebuild, InitVars points the dataset's cached table field, and the
 * table's cached column fields, at the objects now held in the collections. The table builds its
 * rows as ΜΑΘΗΤΕΣRow, which is what lets the indexer, the events and callers cast rows to that
 * type. Row getters turn a DBNull cell into a StrongTypingException, so callers test the matching
 * Is…Null method before reading a nullable column.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Diagnostics;
using System.Globalization;
using System.Runtime.Serialization;
using System.Windows.Forms;
using System.Xml;
using System.Xml.Linq;
using System.Xml.Serialization;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;


namespace SortControl_Test
{
    /// <summary>
    /// Typed DataSet that owns a single ΜΑΘΗΤΕΣDataTable and keeps a direct reference to it so
    /// callers need no name lookup or cast.
    /// </summary>
    [ToolboxItem(true), Serializable(), DesignerCategory("code"), DebuggerStepThrough()]
    public class dsMaqhtes : DataSet
    {

        /// <summary>
        /// Cached reference to the table named ΜΑΘΗΤΕΣ in Tables. It is set by InitClass or
        /// InitVars and is null when the set has no such table, for example after that table was
        /// removed.
        /// </summary>
        private ΜΑΘΗΤΕΣDataTable tableΜΑΘΗΤΕΣ;

        public dsMaqhtes() : base()
        {
            // Builds the default structure first: the name, namespace, locale and flags, plus an
            // empty table with all twelve columns and its key constraint.
            InitClass();
            // One handler serves both Tables and Relations. On a removal it re-runs InitVars, so
            // the cached table field does not keep referring to a table that is no longer in the
            // set.
            CollectionChangeEventHandler schemaChangedHandler1 = new CollectionChangeEventHandler(SchemaChanged);
            this.Tables.CollectionChanged += schemaChangedHandler1;
            this.Relations.CollectionChanged += schemaChangedHandler1;
        }

        /// <summary>
        /// Runtime-serialization constructor. It rebuilds the structure from the schema string
        /// stored in info, then loads the stored rows into that structure.
        /// </summary>
        protected dsMaqhtes(SerializationInfo info, StreamingContext context) : base()
        {
            // The "XmlSchema" entry carries the set's schema as text; the branch below decides
            // between rebuilding from it or falling back to the default structure.
            string strSchema = StringType.FromObject(info.GetValue("XmlSchema", typeof(string)));
            if ((strSchema != null))
            {
                // This scratch DataSet reads only the schema, so it holds table and column
                // definitions but no rows.
                DataSet ds = new DataSet();
                ds.ReadXmlSchema(new XmlTextReader(new System.IO.StringReader(strSchema)));
                if ((ds.Tables["ΜΑΘΗΤΕΣ"] != null))
                {
                    // The typed wrapper copies only table-level settings and has no columns yet.
                    // Its columns arrive through the Merge below, which matches tables by name.
                    this.Tables.Add(new ΜΑΘΗΤΕΣDataTable(ds.Tables["ΜΑΘΗΤΕΣ"]));
                }
                this.DataSetName = ds.DataSetName;
                this.Prefix = ds.Prefix;
                this.Namespace = ds.Namespace;
                this.Locale = ds.Locale;
                this.CaseSensitive = ds.CaseSensitive;
                this.EnforceConstraints = ds.EnforceConstraints;
                // Merge with MissingSchemaAction.Add creates in the typed table every column and
                // constraint it lacks. InitVars must run after this step, because before it the
                // column lookups would find nothing and leave the cached column fields null.
                this.Merge(ds, false, System.Data.MissingSchemaAction.Add);
                this.InitVars();
            }
            else
            {
                // With no schema entry, the set uses the same structure as a newly constructed
                // instance.
                this.InitClass();
            }
            // Reads the serialized row data into the tables built above, so the structure has to
            // be complete before this call.
            this.GetSerializationData(info, context);
            // Hooked last, after the tables exist, as in the default constructor.
            CollectionChangeEventHandler schemaChangedHandler = new CollectionChangeEventHandler(SchemaChanged);
            this.Tables.CollectionChanged += schemaChangedHandler;
            this.Relations.CollectionChanged += schemaChangedHandler;
        }

        /// <summary>
        /// Hidden from the property grid. The designer serializes this table's contents rather than
        /// replacing the object, which fits a property that has only a getter.
        /// </summary>
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public ΜΑΘΗΤΕΣDataTable ΜΑΘΗΤΕΣ
        {
            get
            {
                return this.tableΜΑΘΗΤΕΣ;
            }
        }

        /// <summary>
        /// The base clone copies the structure into a new instance of this type. InitVars then
        /// looks the table up by name in the clone, so the cached field refers to the clone's own
        /// table and not to a table in this set.
        /// </summary>
        public override DataSet Clone()
        {
            dsMaqhtes cln = ((dsMaqhtes)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        /// <summary>
        /// Returning false stops designer code generation from writing out Tables, because the
        /// constructor already builds the table.
        /// </summary>
        protected override bool ShouldSerializeTables()
        {
            return false;
        }

        /// <summary>
        /// Relations are skipped for the same reason as Tables; this set defines no relations.
        /// </summary>
        protected override bool ShouldSerializeRelations()
        {
            return false;
        }

        /// <summary>
        /// Loads the set from XML, for example through XmlSerializer. It follows the same
        /// rebuild-then-merge path as the serialization constructor, except that the scratch set
        /// receives rows as well as schema.
        /// </summary>
        protected override void ReadXmlSerializable(XmlReader reader)
        {
            // Reset empties Tables and Relations, which also raises the Remove notifications that
            // run SchemaChanged. The typed table is therefore added again below.
            this.Reset();
            DataSet ds = new DataSet();
            // ReadXml loads both the schema and the data from the reader into the plain DataSet.
            ds.ReadXml(reader);
            if ((ds.Tables["ΜΑΘΗΤΕΣ"] != null))
            {
                this.Tables.Add(new ΜΑΘΗΤΕΣDataTable(ds.Tables["ΜΑΘΗΤΕΣ"]));
            }
            this.DataSetName = ds.DataSetName;
            this.Prefix = ds.Prefix;
            this.Namespace = ds.Namespace;
            this.Locale = ds.Locale;
            this.CaseSensitive = ds.CaseSensitive;
            this.EnforceConstraints = ds.EnforceConstraints;
            // Merge brings the scratch set's rows and any missing columns into the typed table.
            // InitVars then binds the cached fields to those columns.
            this.Merge(ds, false, System.Data.MissingSchemaAction.Add);
            this.InitVars();
        }

        /// <summary>
        /// Returns the set's schema as an XmlSchema object by writing it out and reading it back.
        /// </summary>
        protected override System.Xml.Schema.XmlSchema GetSchemaSerializable()
        {
            System.IO.MemoryStream stream = new System.IO.MemoryStream();
            // A null encoding passed to XmlTextWriter makes it write UTF-8.
            this.WriteXmlSchema(new XmlTextWriter(stream, null));
            // Without rewinding to zero, the reader would start at the end of the stream and find
            // no schema.
            stream.Position = 0L;
            return System.Xml.Schema.XmlSchema.Read(new XmlTextReader(stream), null);
        }

        /// <summary>
        /// Re-binds cached references after the structure changes. The cast requires any table
        /// named ΜΑΘΗΤΕΣ to be a ΜΑΘΗΤΕΣDataTable, which holds for tables this class adds.
        /// </summary>
        internal void InitVars()
        {
            this.tableΜΑΘΗΤΕΣ = (ΜΑΘΗΤΕΣDataTable)(this.Tables["ΜΑΘΗΤΕΣ"]);
            // When the table is missing, the field stays null and the column fields are not
            // touched.
            if ((this.tableΜΑΘΗΤΕΣ != null))
            {
                this.tableΜΑΘΗΤΕΣ.InitVars();
            }
        }

        /// <summary>
        /// Sets the default structure. Called only from constructors, before the schema-change
        /// handler is attached.
        /// </summary>
        private void InitClass()
        {
            this.DataSetName = "dsMaqhtes";
            this.Prefix = "";
            this.Namespace = "http://www.tempuri.org/dsMaqhtes.xsd";
            // The Greek locale, with CaseSensitive false, decides how string values in the table
            // compare and sort, for example in Select, Find and string uniqueness checks.
            this.Locale = new CultureInfo("el-GR");
            this.CaseSensitive = false;
            this.EnforceConstraints = true;
            this.tableΜΑΘΗΤΕΣ = new ΜΑΘΗΤΕΣDataTable();
            // Adding the table to Tables is what gives it its DataSet parent, from which it
            // inherits these settings.
            this.Tables.Add(this.tableΜΑΘΗΤΕΣ);
        }

        /// <summary>
        /// Keeps the designer from writing out this property, matching ShouldSerializeTables.
        /// </summary>
        private bool ShouldSerializeΜΑΘΗΤΕΣ()
        {
            return false;
        }

        /// <summary>
        /// Only removals matter here. When a table is added, the cached field is set by whichever
        /// code added the table.
        /// </summary>
        private void SchemaChanged(object sender, CollectionChangeEventArgs e)
        {
            if ((e.Action == System.ComponentModel.CollectionChangeAction.Remove))
            {
                this.InitVars();
            }
        }

        /// <summary>
        /// Strongly typed table whose rows are ΜΑΘΗΤΕΣRow. It adds typed events raised after the
        /// base DataTable events.
        /// </summary>
        [DebuggerStepThrough()]
        public class ΜΑΘΗΤΕΣDataTable : DataTable, System.Collections.IEnumerable
        {

            /// <summary>
            /// Backing delegates for the four typed events. Each is null while no handler is
            /// attached, and the On… overrides check for that before raising.
            /// </summary>
            private ΜΑΘΗΤΕΣRowChangeEventHandler ΜΑΘΗΤΕΣRowDeletingEvent;

            private ΜΑΘΗΤΕΣRowChangeEventHandler ΜΑΘΗΤΕΣRowDeletedEvent;

            private ΜΑΘΗΤΕΣRowChangeEventHandler ΜΑΘΗΤΕΣRowChangingEvent;

            private ΜΑΘΗΤΕΣRowChangeEventHandler ΜΑΘΗΤΕΣRowChangedEvent;

            /// <summary>
            /// Cached column references used by the row class. InitClass sets them for a table
            /// built from code; InitVars sets them for a table whose columns came from a merge.
            /// </summary>
            private DataColumn columnΑΡΙΘΜΟΣ;

            private DataColumn columnΔΙΕΚΟΨΕ;

            private DataColumn columnΕΠΩΝΥΜΟ;

            private DataColumn columnΗΜΕΡ_ΕΙΣΑΓΩΓΗΣ;

            private DataColumn columnΚΩΔΙΚΟΣ;

            private DataColumn columnΟΔΟΣ;

            private DataColumn columnΟΝΟΜΑ;

            private DataColumn columnΠΕΡΙΟΧΗ;

            private DataColumn columnΤΑΞΗ;

            private DataColumn columnΤΗΛΕΦΩΝΟ;

            private DataColumn columnΤΚ;

            private DataColumn columnΧΡΕΟΣ;

            /// <summary>
            /// Explicit add and remove accessors change the delegate under lock(this), so
            /// subscriptions made at the same time on one table do not overwrite each other.
            /// </summary>
            public virtual event ΜΑΘΗΤΕΣRowChangeEventHandler ΜΑΘΗΤΕΣRowChanged
            {
                add
                {
                    lock (this)
                    {
                        this.ΜΑΘΗΤΕΣRowChangedEvent = ((ΜΑΘΗΤΕΣRowChangeEventHandler)(System.Delegate.Combine(this.ΜΑΘΗΤΕΣRowChangedEvent, value)));
                    }
                }
                remove
                {
                    lock (this)
                    {
                        this.ΜΑΘΗΤΕΣRowChangedEvent = ((ΜΑΘΗΤΕΣRowChangeEventHandler)(System.Delegate.Remove(this.ΜΑΘΗΤΕΣRowChangedEvent, value)));
                    }
                }
            }

            public virtual event ΜΑΘΗΤΕΣRowChangeEventHandler ΜΑΘΗΤΕΣRowChanging
            {
                add
                {
                    lock (this)
                    {
                        this.ΜΑΘΗΤΕΣRowChangingEvent = ((ΜΑΘΗΤΕΣRowChangeEventHandler)(System.Delegate.Combine(this.ΜΑΘΗΤΕΣRowChangingEvent, value)));
                    }
                }
                remove
                {
                    lock (this)
                    {
                        this.ΜΑΘΗΤΕΣRowChangingEvent = ((ΜΑΘΗΤΕΣRowChangeEventHandler)(System.Delegate.Remove(this.ΜΑΘΗΤΕΣRowChangingEvent, value)));
                    }
                }
            }

            public virtual event ΜΑΘΗΤΕΣRowChangeEventHandler ΜΑΘΗΤΕΣRowDeleted
            {
                add
                {
                    lock (this)
                    {
                        this.ΜΑΘΗΤΕΣRowDeletedEvent = ((ΜΑΘΗΤΕΣRowChangeEventHandler)(System.Delegate.Combine(this.ΜΑΘΗΤΕΣRowDeletedEvent, value)));
                    }
                }
                remove
                {
                    lock (this)
                    {
                        this.ΜΑΘΗΤΕΣRowDeletedEvent = ((ΜΑΘΗΤΕΣRowChangeEventHandler)(System.Delegate.Remove(this.ΜΑΘΗΤΕΣRowDeletedEvent, value)));
                    }
                }
            }

            public virtual event ΜΑΘΗΤΕΣRowChangeEventHandler ΜΑΘΗΤΕΣRowDeleting
            {
                add
                {
                    lock (this)
                    {
                        this.ΜΑΘΗΤΕΣRowDeletingEvent = ((ΜΑΘΗΤΕΣRowChangeEventHandler)(System.Delegate.Combine(this.ΜΑΘΗΤΕΣRowDeletingEvent, value)));
                    }
                }
                remove
                {
                    lock (this)
                    {
                        this.ΜΑΘΗΤΕΣRowDeletingEvent = ((ΜΑΘΗΤΕΣRowChangeEventHandler)(System.Delegate.Remove(this.ΜΑΘΗΤΕΣRowDeletingEvent, value)));
                    }
                }
            }

            /// <summary>
            /// Builds a table from code with all twelve columns and the key constraint.
            /// </summary>
            internal ΜΑΘΗΤΕΣDataTable() : 
                    base("ΜΑΘΗΤΕΣ")
            {
                this.InitClass();
            }

            /// <summary>
            /// Wraps the settings of a table read from a schema, without its columns or rows. The
            /// table passed in must belong to a DataSet, because its DataSet's settings are read.
            /// </summary>
            internal ΜΑΘΗΤΕΣDataTable(DataTable table) : 
                    base(table.TableName)
            {
                // CaseSensitive is copied only when it differs from the set's value. Otherwise it
                // is left unset, so the table inherits it from its own DataSet once it is added.
                if ((table.CaseSensitive != table.DataSet.CaseSensitive))
                {
                    this.CaseSensitive = table.CaseSensitive;
                }
                // StrCmp with false compares the culture names as plain text. For example, "el-GR"
                // against "el-GR" gives 0, so Locale is not set and is inherited.
                if ((Microsoft.VisualBasic.CompilerServices.StringType.StrCmp(table.Locale.ToString(), table.DataSet.Locale.ToString(), false) != 0))
                {
                    this.Locale = table.Locale;
                }
                if ((Microsoft.VisualBasic.CompilerServices.StringType.StrCmp(table.Namespace, table.DataSet.Namespace, false) != 0))
                {
                    this.Namespace = table.Namespace;
                }
                // Prefix, MinimumCapacity and DisplayExpression are copied without any check.
                this.Prefix = table.Prefix;
                this.MinimumCapacity = table.MinimumCapacity;
                this.DisplayExpression = table.DisplayExpression;
            }

            /// <summary>
            /// Hidden from the property grid. It returns the number of rows in Rows, including rows
            /// marked Deleted but not yet accepted.
            /// </summary>
            [Browsable(false)]
            public int Count
            {
                get
                {
                    return this.Rows.Count;
                }
            }

            /// <summary>
            /// Internal column accessors. The row class reads and writes cells through these, so
            /// they must be non-null before any row property is used.
            /// </summary>
            internal DataColumn ΑΡΙΘΜΟΣColumn
            {
                get
                {
                    return this.columnΑΡΙΘΜΟΣ;
                }
            }

            internal DataColumn ΔΙΕΚΟΨΕColumn
            {
                get
                {
                    return this.columnΔΙΕΚΟΨΕ;
                }
            }

            internal DataColumn ΕΠΩΝΥΜΟColumn
            {
                get
                {
                    return this.columnΕΠΩΝΥΜΟ;
                }
            }

            internal DataColumn ΗΜΕΡ_ΕΙΣΑΓΩΓΗΣColumn
            {
                get
                {
                    return this.columnΗΜΕΡ_ΕΙΣΑΓΩΓΗΣ;
                }
            }

            internal DataColumn ΚΩΔΙΚΟΣColumn
            {
                get
                {
                    return this.columnΚΩΔΙΚΟΣ;
                }
            }

            internal DataColumn ΟΔΟΣColumn
            {
                get
                {
                    return this.columnΟΔΟΣ;
                }
            }

            internal DataColumn ΟΝΟΜΑColumn
            {
                get
                {
                    return this.columnΟΝΟΜΑ;
                }
            }

            internal DataColumn ΠΕΡΙΟΧΗColumn
            {
                get
                {
                    return this.columnΠΕΡΙΟΧΗ;
                }
            }

            internal DataColumn ΤΑΞΗColumn
            {
                get
                {
                    return this.columnΤΑΞΗ;
                }
            }

            internal DataColumn ΤΗΛΕΦΩΝΟColumn
            {
                get
                {
                    return this.columnΤΗΛΕΦΩΝΟ;
                }
            }

            internal DataColumn ΤΚColumn
            {
                get
                {
                    return this.columnΤΚ;
                }
            }

            internal DataColumn ΧΡΕΟΣColumn
            {
                get
                {
                    return this.columnΧΡΕΟΣ;
                }
            }

            /// <summary>
            /// Positional access. An index outside 0 to Count-1 throws from the Rows collection.
            /// </summary>
            public ΜΑΘΗΤΕΣRow this[int index]
            {
                get
                {
                    return ((ΜΑΘΗΤΕΣRow)(this.Rows[index]));
                }
            }

            /// <summary>
            /// Adds a row that was made by NewΜΑΘΗΤΕΣRow. A row belonging to another table is
            /// rejected by Rows.Add.
            /// </summary>
            public void AddΜΑΘΗΤΕΣRow(ΜΑΘΗΤΕΣRow row)
            {
                this.Rows.Add(row);
            }

            /// <summary>
            /// Creates, fills and adds a row in one call. The key is not a parameter because it is
            /// generated.
            /// </summary>
            public ΜΑΘΗΤΕΣRow AddΜΑΘΗΤΕΣRow(string ΑΡΙΘΜΟΣ, bool ΔΙΕΚΟΨΕ, string ΕΠΩΝΥΜΟ, System.DateTime ΗΜΕΡ_ΕΙΣΑΓΩΓΗΣ, string ΟΔΟΣ, string ΟΝΟΜΑ, string ΠΕΡΙΟΧΗ, string ΤΑΞΗ, string ΤΗΛΕΦΩΝΟ, string ΤΚ, double ΧΡΕΟΣ)
            {
                ΜΑΘΗΤΕΣRow rowΜΑΘΗΤΕΣRow = ((ΜΑΘΗΤΕΣRow)(this.NewRow()));
                // The values must follow the column order set in InitClass. Index 4 is ΚΩΔΙΚΟΣ; it
                // gets null, which leaves the auto-increment value that NewRow already assigned.
                // For example, the third row added to a new table gets ΚΩΔΙΚΟΣ 2, since the
                // default seed is 0 and the default step is 1.
                rowΜΑΘΗΤΕΣRow.ItemArray = new object[] {
                        ΑΡΙΘΜΟΣ,
                        ΔΙΕΚΟΨΕ,
                        ΕΠΩΝΥΜΟ,
                        ΗΜΕΡ_ΕΙΣΑΓΩΓΗΣ,
                        null,
                        ΟΔΟΣ,
                        ΟΝΟΜΑ,
                        ΠΕΡΙΟΧΗ,
                        ΤΑΞΗ,
                        ΤΗΛΕΦΩΝΟ,
                        ΤΚ,
                        ΧΡΕΟΣ};
                // Adding the row checks the unique key and raises the change events.
                this.Rows.Add(rowΜΑΘΗΤΕΣRow);
                return rowΜΑΘΗΤΕΣRow;
            }

            /// <summary>
            /// Looks up a row by the primary key that InitClass sets up. It returns null when no
            /// row has that key.
            /// </summary>
            public ΜΑΘΗΤΕΣRow FindByΚΩΔΙΚΟΣ(int ΚΩΔΙΚΟΣ)
            {
                return ((ΜΑΘΗΤΕΣRow)(this.Rows.Find(new object[] {
                            ΚΩΔΙΚΟΣ})));
            }

            /// <summary>
            /// Yields the rows as objects. Callers cast them to ΜΑΘΗΤΕΣRow, which works because the
            /// table builds rows of that type.
            /// </summary>
            public IEnumerator GetEnumerator()
            {
                return this.Rows.GetEnumerator();
            }

            /// <summary>
            /// Same pattern as the dataset's Clone: the base copies the columns into a new
            /// instance, then InitVars binds that instance's column fields.
            /// </summary>
            public override DataTable Clone()
            {
                ΜΑΘΗΤΕΣDataTable cln = ((ΜΑΘΗΤΕΣDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            /// <summary>
            /// The base class calls this when it needs a new table of the same type, for example
            /// during Clone or Copy, so the copy stays typed.
            /// </summary>
            protected override DataTable CreateInstance()
            {
                return new ΜΑΘΗΤΕΣDataTable();
            }

            /// <summary>
            /// Looks up each column by name. A missing column leaves its field null, and the
            /// matching row property then fails when used.
            /// </summary>
            internal void InitVars()
            {
                this.columnΑΡΙΘΜΟΣ = base.Columns["ΑΡΙΘΜΟΣ"];
                this.columnΔΙΕΚΟΨΕ = base.Columns["ΔΙΕΚΟΨΕ"];
                this.columnΕΠΩΝΥΜΟ = base.Columns["ΕΠΩΝΥΜΟ"];
                this.columnΗΜΕΡ_ΕΙΣΑΓΩΓΗΣ = base.Columns["ΗΜΕΡ_ΕΙΣΑΓΩΓΗΣ"];
                this.columnΚΩΔΙΚΟΣ = base.Columns["ΚΩΔΙΚΟΣ"];
                this.columnΟΔΟΣ = base.Columns["ΟΔΟΣ"];
                this.columnΟΝΟΜΑ = base.Columns["ΟΝΟΜΑ"];
                this.columnΠΕΡΙΟΧΗ = base.Columns["ΠΕΡΙΟΧΗ"];
                this.columnΤΑΞΗ = base.Columns["ΤΑΞΗ"];
                this.columnΤΗΛΕΦΩΝΟ = base.Columns["ΤΗΛΕΦΩΝΟ"];
                this.columnΤΚ = base.Columns["ΤΚ"];
                this.columnΧΡΕΟΣ = base.Columns["ΧΡΕΟΣ"];
            }

            /// <summary>
            /// Creates the twelve columns, in an order that AddΜΑΘΗΤΕΣRow relies on, and then the
            /// key.
            /// </summary>
            private void InitClass()
            {
                this.columnΑΡΙΘΜΟΣ = new DataColumn("ΑΡΙΘΜΟΣ", typeof(string), null, System.Data.MappingType.Element);
                base.Columns.Add(this.columnΑΡΙΘΜΟΣ);
                this.columnΔΙΕΚΟΨΕ = new DataColumn("ΔΙΕΚΟΨΕ", typeof(bool), null, System.Data.MappingType.Element);
                base.Columns.Add(this.columnΔΙΕΚΟΨΕ);
                this.columnΕΠΩΝΥΜΟ = new DataColumn("ΕΠΩΝΥΜΟ", typeof(string), null, System.Data.MappingType.Element);
                base.Columns.Add(this.columnΕΠΩΝΥΜΟ);
                this.columnΗΜΕΡ_ΕΙΣΑΓΩΓΗΣ = new DataColumn("ΗΜΕΡ_ΕΙΣΑΓΩΓΗΣ", typeof(System.DateTime), null, System.Data.MappingType.Element);
                base.Columns.Add(this.columnΗΜΕΡ_ΕΙΣΑΓΩΓΗΣ);
                this.columnΚΩΔΙΚΟΣ = new DataColumn("ΚΩΔΙΚΟΣ", typeof(int), null, System.Data.MappingType.Element);
                base.Columns.Add(this.columnΚΩΔΙΚΟΣ);
                this.columnΟΔΟΣ = new DataColumn("ΟΔΟΣ", typeof(string), null, System.Data.MappingType.Element);
                base.Columns.Add(this.columnΟΔΟΣ);
                this.columnΟΝΟΜΑ = new DataColumn("ΟΝΟΜΑ", typeof(string), null, System.Data.MappingType.Element);
                base.Columns.Add(this.columnΟΝΟΜΑ);
                this.columnΠΕΡΙΟΧΗ = new DataColumn("ΠΕΡΙΟΧΗ", typeof(string), null, System.Data.MappingType.Element);
                base.Columns.Add(this.columnΠΕΡΙΟΧΗ);
                this.columnΤΑΞΗ = new DataColumn("ΤΑΞΗ", typeof(string), null, System.Data.MappingType.Element);
                base.Columns.Add(this.columnΤΑΞΗ);
                this.columnΤΗΛΕΦΩΝΟ = new DataColumn("ΤΗΛΕΦΩΝΟ", typeof(string), null, System.Data.MappingType.Element);
                base.Columns.Add(this.columnΤΗΛΕΦΩΝΟ);
                this.columnΤΚ = new DataColumn("ΤΚ", typeof(string), null, System.Data.MappingType.Element);
                base.Columns.Add(this.columnΤΚ);
                this.columnΧΡΕΟΣ = new DataColumn("ΧΡΕΟΣ", typeof(double), null, System.Data.MappingType.Element);
                base.Columns.Add(this.columnΧΡΕΟΣ);
                // The third argument, true, makes this unique constraint the primary key on
                // ΚΩΔΙΚΟΣ. This is what lets Rows.Find and FindByΚΩΔΙΚΟΣ work.
                this.Constraints.Add(new UniqueConstraint("Constraint1", new DataColumn[] {
                                this.columnΚΩΔΙΚΟΣ}, true));
                // The key is generated, cannot be DBNull and must be unique. This is why the row
                // class has no IsΚΩΔΙΚΟΣNull method and no SetΚΩΔΙΚΟΣNull method.
                this.columnΚΩΔΙΚΟΣ.AutoIncrement = true;
                this.columnΚΩΔΙΚΟΣ.AllowDBNull = false;
                this.columnΚΩΔΙΚΟΣ.Unique = true;
            }

            /// <summary>
            /// Returns a detached row of this table with column defaults and a fresh key. It joins
            /// the table only once passed to AddΜΑΘΗΤΕΣRow.
            /// </summary>
            public ΜΑΘΗΤΕΣRow NewΜΑΘΗΤΕΣRow()
            {
                return ((ΜΑΘΗΤΕΣRow)(this.NewRow()));
            }

            /// <summary>
            /// The base NewRow calls this, so every row created by this table is a ΜΑΘΗΤΕΣRow.
            /// </summary>
            protected override DataRow NewRowFromBuilder(DataRowBuilder builder)
            {
                return new ΜΑΘΗΤΕΣRow(builder);
            }

            /// <summary>
            /// Tells the base class which row type this table produces.
            /// </summary>
            protected override Type GetRowType()
            {
                return typeof(ΜΑΘΗΤΕΣRow);
            }

            /// <summary>
            /// The base event is raised first, then the typed event with the same row and action.
            /// The cast is valid because the table produces ΜΑΘΗΤΕΣRow rows.
            /// </summary>
            protected override void OnRowChanged(DataRowChangeEventArgs e)
            {
                base.OnRowChanged(e);
                if ((this.ΜΑΘΗΤΕΣRowChangedEvent != null))
                {
                    this.ΜΑΘΗΤΕΣRowChangedEvent(this, new ΜΑΘΗΤΕΣRowChangeEvent(((ΜΑΘΗΤΕΣRow)(e.Row)), e.Action));
                }
            }

            /// <summary>
            /// Raised before a change is committed. An exception thrown by a handler propagates out
            /// of the operation that caused the change.
            /// </summary>
            protected override void OnRowChanging(DataRowChangeEventArgs e)
            {
                base.OnRowChanging(e);
                if ((this.ΜΑΘΗΤΕΣRowChangingEvent != null))
                {
                    this.ΜΑΘΗΤΕΣRowChangingEvent(this, new ΜΑΘΗΤΕΣRowChangeEvent(((ΜΑΘΗΤΕΣRow)(e.Row)), e.Action));
                }
            }

            /// <summary>
            /// Raised after a row is marked Deleted, so handlers get the row in its deleted state.
            /// </summary>
            protected override void OnRowDeleted(DataRowChangeEventArgs e)
            {
                base.OnRowDeleted(e);
                if ((this.ΜΑΘΗΤΕΣRowDeletedEvent != null))
                {
                    this.ΜΑΘΗΤΕΣRowDeletedEvent(this, new ΜΑΘΗΤΕΣRowChangeEvent(((ΜΑΘΗΤΕΣRow)(e.Row)), e.Action));
                }
            }

            /// <summary>
            /// Raised before the delete, while the row's current values can still be read.
            /// </summary>
            protected override void OnRowDeleting(DataRowChangeEventArgs e)
            {
                base.OnRowDeleting(e);
                if ((this.ΜΑΘΗΤΕΣRowDeletingEvent != null))
                {
                    this.ΜΑΘΗΤΕΣRowDeletingEvent(this, new ΜΑΘΗΤΕΣRowChangeEvent(((ΜΑΘΗΤΕΣRow)(e.Row)), e.Action));
                }
            }

            /// <summary>
            /// Rows.Remove deletes the row and accepts that change at once, so the row leaves the
            /// table entirely. It then no longer shows up as Deleted among pending changes.
            /// </summary>
            public void RemoveΜΑΘΗΤΕΣRow(ΜΑΘΗΤΕΣRow row)
            {
                this.Rows.Remove(row);
            }
        }

        /// <summary>
        /// Strongly typed row exposing one property per column, plus Is…Null and Set…Null helpers
        /// for each column that can hold DBNull.
        /// </summary>
        [DebuggerStepThrough()]
        public class ΜΑΘΗΤΕΣRow : DataRow
        {

            /// <summary>
            /// Owning table, cached at construction so the properties can reach the column
            /// references.
            /// </summary>
            private ΜΑΘΗΤΕΣDataTable tableΜΑΘΗΤΕΣ;

            internal ΜΑΘΗΤΕΣRow(DataRowBuilder rb) : 
                    base(rb)
            {
                // base.Table is already set by the DataRowBuilder at this point, so the cast gives
                // this row's table.
                this.tableΜΑΘΗΤΕΣ = ((ΜΑΘΗΤΕΣDataTable)(base.Table));
            }

            public string ΑΡΙΘΜΟΣ
            {
                get
                {
                    try
                    {
                        // The VB conversion throws InvalidCastException when the cell holds
                        // DBNull. That exception is caught and rethrown below.
                        return StringType.FromObject(this[this.tableΜΑΘΗΤΕΣ.ΑΡΙΘΜΟΣColumn]);
                    }
                    catch (InvalidCastException e)
                    {
                        // Records the exception in the VB runtime error state before it is
                        // rethrown as a StrongTypingException that wraps it.
                        ProjectData.SetProjectError(e);
                        throw new StrongTypingException("Cannot get value because it is DBNull.", e);
                    }
                }
                set
                {
                    // Setters store the value as given. Type checks and the change events happen
                    // in the base indexer.
                    this[this.tableΜΑΘΗΤΕΣ.ΑΡΙΘΜΟΣColumn] = value;
                }
            }

            public bool ΔΙΕΚΟΨΕ
            {
                get
                {
                    try
                    {
                        // Reading a DBNull flag throws like the string columns do; it does not
                        // read as false.
                        return BooleanType.FromObject(this[this.tableΜΑΘΗΤΕΣ.ΔΙΕΚΟΨΕColumn]);
                    }
                    catch (InvalidCastException e)
                    {
                        ProjectData.SetProjectError(e);
                        throw new StrongTypingException("Cannot get value because it is DBNull.", e);
                    }
                }
                set
                {
                    this[this.tableΜΑΘΗΤΕΣ.ΔΙΕΚΟΨΕColumn] = value;
                }
            }

            public string ΕΠΩΝΥΜΟ
            {
                get
                {
                    try
                    {
                        return StringType.FromObject(this[this.tableΜΑΘΗΤΕΣ.ΕΠΩΝΥΜΟColumn]);
                    }
                    catch (InvalidCastException e)
                    {
                        ProjectData.SetProjectError(e);
                        throw new StrongTypingException("Cannot get value because it is DBNull.", e);
                    }
                }
                set
                {
                    this[this.tableΜΑΘΗΤΕΣ.ΕΠΩΝΥΜΟColumn] = value;
                }
            }

            public System.DateTime ΗΜΕΡ_ΕΙΣΑΓΩΓΗΣ
            {
                get
                {
                    try
                    {
                        // A DBNull date throws; it is not turned into a default date.
                        return DateType.FromObject(this[this.tableΜΑΘΗΤΕΣ.ΗΜΕΡ_ΕΙΣΑΓΩΓΗΣColumn]);
                    }
                    catch (InvalidCastException e)
                    {
                        ProjectData.SetProjectError(e);
                        throw new StrongTypingException("Cannot get value because it is DBNull.", e);
                    }
                }
                set
                {
                    this[this.tableΜΑΘΗΤΕΣ.ΗΜΕΡ_ΕΙΣΑΓΩΓΗΣColumn] = value;
                }
            }

            /// <summary>
            /// There is no try block, because the column does not allow DBNull and is
            /// auto-increment, so it normally holds a value.
            /// </summary>
            public int ΚΩΔΙΚΟΣ
            {
                get
                {
                    return IntegerType.FromObject(this[this.tableΜΑΘΗΤΕΣ.ΚΩΔΙΚΟΣColumn]);
                }
                set
                {
                    // Setting the key by hand is checked against the unique constraint and fails
                    // on a duplicate.
                    this[this.tableΜΑΘΗΤΕΣ.ΚΩΔΙΚΟΣColumn] = value;
                }
            }

            public string ΟΔΟΣ
            {
                get
                {
                    try
                    {
                        return StringType.FromObject(this[this.tableΜΑΘΗΤΕΣ.ΟΔΟΣColumn]);
                    }
                    catch (InvalidCastException e)
                    {
                        ProjectData.SetProjectError(e);
                        throw new StrongTypingException("Cannot get value because it is DBNull.", e);
                    }
                }
                set
                {
                    this[this.tableΜΑΘΗΤΕΣ.ΟΔΟΣColumn] = value;
                }
            }

            public string ΟΝΟΜΑ
            {
                get
                {
                    try
                    {
                        return StringType.FromObject(this[this.tableΜΑΘΗΤΕΣ.ΟΝΟΜΑColumn]);
                    }
                    catch (InvalidCastException e)
                    {
                        ProjectData.SetProjectError(e);
                        throw new StrongTypingException("Cannot get value because it is DBNull.", e);
                    }
                }
                set
                {
                    this[this.tableΜΑΘΗΤΕΣ.ΟΝΟΜΑColumn] = value;
                }
            }

            public string ΠΕΡΙΟΧΗ
            {
                get
                {
                    try
                    {
                        return StringType.FromObject(this[this.tableΜΑΘΗΤΕΣ.ΠΕΡΙΟΧΗColumn]);
                    }
                    catch (InvalidCastException e)
                    {
                        ProjectData.SetProjectError(e);
                        throw new StrongTypingException("Cannot get value because it is DBNull.", e);
                    }
                }
                set
                {
                    this[this.tableΜΑΘΗΤΕΣ.ΠΕΡΙΟΧΗColumn] = value;
                }
            }

            public string ΤΑΞΗ
            {
                get
                {
                    try
                    {
                        return StringType.FromObject(this[this.tableΜΑΘΗΤΕΣ.ΤΑΞΗColumn]);
                    }
                    catch (InvalidCastException e)
                    {
                        ProjectData.SetProjectError(e);
                        throw new StrongTypingException("Cannot get value because it is DBNull.", e);
                    }
                }
                set
                {
                    this[this.tableΜΑΘΗΤΕΣ.ΤΑΞΗColumn] = value;
                }
            }

            public string ΤΗΛΕΦΩΝΟ
            {
                get
                {
                    try
                    {
                        return StringType.FromObject(this[this.tableΜΑΘΗΤΕΣ.ΤΗΛΕΦΩΝΟColumn]);
                    }
                    catch (InvalidCastException e)
                    {
                        ProjectData.SetProjectError(e);
                        throw new StrongTypingException("Cannot get value because it is DBNull.", e);
                    }
                }
                set
                {
                    this[this.tableΜΑΘΗΤΕΣ.ΤΗΛΕΦΩΝΟColumn] = value;
                }
            }

            public string ΤΚ
            {
                get
                {
                    try
                    {
                        return StringType.FromObject(this[this.tableΜΑΘΗΤΕΣ.ΤΚColumn]);
                    }
                    catch (InvalidCastException e)
                    {
                        ProjectData.SetProjectError(e);
                        throw new StrongTypingException("Cannot get value because it is DBNull.", e);
                    }
                }
                set
                {
                    this[this.tableΜΑΘΗΤΕΣ.ΤΚColumn] = value;
                }
            }

            public double ΧΡΕΟΣ
            {
                get
                {
                    try
                    {
                        // A DBNull amount throws; it is not read as 0.
                        return DoubleType.FromObject(this[this.tableΜΑΘΗΤΕΣ.ΧΡΕΟΣColumn]);
                    }
                    catch (InvalidCastException e)
                    {
                        ProjectData.SetProjectError(e);
                        throw new StrongTypingException("Cannot get value because it is DBNull.", e);
                    }
                }
                set
                {
                    this[this.tableΜΑΘΗΤΕΣ.ΧΡΕΟΣColumn] = value;
                }
            }

            /// <summary>
            /// Callers check this before reading ΑΡΙΘΜΟΣ, to avoid the exception the getter raises
            /// on DBNull.
            /// </summary>
            public bool IsΑΡΙΘΜΟΣNull()
            {
                return this.IsNull(this.tableΜΑΘΗΤΕΣ.ΑΡΙΘΜΟΣColumn);
            }

            /// <summary>
            /// Convert.DBNull is DBNull.Value. Assigning it clears the cell and raises the normal
            /// change events.
            /// </summary>
            public void SetΑΡΙΘΜΟΣNull()
            {
                this[this.tableΜΑΘΗΤΕΣ.ΑΡΙΘΜΟΣColumn] = System.Convert.DBNull;
            }

            /// <summary>
            /// The same check-then-read pattern applies to every nullable column below.
            /// </summary>
            public bool IsΔΙΕΚΟΨΕNull()
            {
                return this.IsNull(this.tableΜΑΘΗΤΕΣ.ΔΙΕΚΟΨΕColumn);
            }

            public void SetΔΙΕΚΟΨΕNull()
            {
                this[this.tableΜΑΘΗΤΕΣ.ΔΙΕΚΟΨΕColumn] = System.Convert.DBNull;
            }

            public bool IsΕΠΩΝΥΜΟNull()
            {
                return this.IsNull(this.tableΜΑΘΗΤΕΣ.ΕΠΩΝΥΜΟColumn);
            }

            public void SetΕΠΩΝΥΜΟNull()
            {
                this[this.tableΜΑΘΗΤΕΣ.ΕΠΩΝΥΜΟColumn] = System.Convert.DBNull;
            }

            public bool IsΗΜΕΡ_ΕΙΣΑΓΩΓΗΣNull()
            {
                return this.IsNull(this.tableΜΑΘΗΤΕΣ.ΗΜΕΡ_ΕΙΣΑΓΩΓΗΣColumn);
            }

            public void SetΗΜΕΡ_ΕΙΣΑΓΩΓΗΣNull()
            {
                this[this.tableΜΑΘΗΤΕΣ.ΗΜΕΡ_ΕΙΣΑΓΩΓΗΣColumn] = System.Convert.DBNull;
            }

            public bool IsΟΔΟΣNull()
            {
                return this.IsNull(this.tableΜΑΘΗΤΕΣ.ΟΔΟΣColumn);
            }

            public void SetΟΔΟΣNull()
            {
                this[this.tableΜΑΘΗΤΕΣ.ΟΔΟΣColumn] = System.Convert.DBNull;
            }

            public bool IsΟΝΟΜΑNull()
            {
                return this.IsNull(this.tableΜΑΘΗΤΕΣ.ΟΝΟΜΑColumn);
            }

            public void SetΟΝΟΜΑNull()
            {
                this[this.tableΜΑΘΗΤΕΣ.ΟΝΟΜΑColumn] = System.Convert.DBNull;
            }

            public bool IsΠΕΡΙΟΧΗNull()
            {
                return this.IsNull(this.tableΜΑΘΗΤΕΣ.ΠΕΡΙΟΧΗColumn);
            }

            public void SetΠΕΡΙΟΧΗNull()
            {
                this[this.tableΜΑΘΗΤΕΣ.ΠΕΡΙΟΧΗColumn] = System.Convert.DBNull;
            }

            public bool IsΤΑΞΗNull()
            {
                return this.IsNull(this.tableΜΑΘΗΤΕΣ.ΤΑΞΗColumn);
            }

            public void SetΤΑΞΗNull()
            {
                this[this.tableΜΑΘΗΤΕΣ.ΤΑΞΗColumn] = System.Convert.DBNull;
            }

            public bool IsΤΗΛΕΦΩΝΟNull()
            {
                return this.IsNull(this.tableΜΑΘΗΤΕΣ.ΤΗΛΕΦΩΝΟColumn);
            }

            public void SetΤΗΛΕΦΩΝΟNull()
            {
                this[this.tableΜΑΘΗΤΕΣ.ΤΗΛΕΦΩΝΟColumn] = System.Convert.DBNull;
            }

            public bool IsΤΚNull()
            {
                return this.IsNull(this.tableΜΑΘΗΤΕΣ.ΤΚColumn);
            }

            public void SetΤΚNull()
            {
                this[this.tableΜΑΘΗΤΕΣ.ΤΚColumn] = System.Convert.DBNull;
            }

            /// <summary>
            /// ΧΡΕΟΣ is the last nullable column. There is no matching pair for ΚΩΔΙΚΟΣ because
            /// that column forbids DBNull.
            /// </summary>
            public bool IsΧΡΕΟΣNull()
            {
                return this.IsNull(this.tableΜΑΘΗΤΕΣ.ΧΡΕΟΣColumn);
            }

            public void SetΧΡΕΟΣNull()
            {
                this[this.tableΜΑΘΗΤΕΣ.ΧΡΕΟΣColumn] = System.Convert.DBNull;
            }
        }

        /// <summary>
        /// Event arguments that carry the typed row and the DataRowAction taken from the base
        /// event.
        /// </summary>
        [DebuggerStepThrough()]
        public class ΜΑΘΗΤΕΣRowChangeEvent : EventArgs
        {

            private ΜΑΘΗΤΕΣRow eventRow;

            private DataRowAction eventAction;

            /// <summary>
            /// Both values are fixed at construction; the properties only read them.
            /// </summary>
            public ΜΑΘΗΤΕΣRowChangeEvent(ΜΑΘΗΤΕΣRow row, DataRowAction action)
            {
                this.eventRow = row;
                this.eventAction = action;
            }

            public ΜΑΘΗΤΕΣRow Row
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
        /// Signature shared by all four typed table events; sender is the ΜΑΘΗΤΕΣDataTable that
        /// raised the event.
        /// </summary>
        public delegate void ΜΑΘΗΤΕΣRowChangeEventHandler(object sender, ΜΑΘΗΤΕΣRowChangeEvent e);
    }
}

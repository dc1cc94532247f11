using System;
using System.Collections;
using System.ComponentModel;
using System.Data;
using System.Diagnostics;
using System.IO;
using System.Runtime.Serialization;
using System.Xml;
using System.Xml.Schema;

namespace CYVETO.SQLAuditor.RAD.Data
{
    /// <summary>
    ///     Typed DataSet holding the results of the Stored Procedure 'gp_schemaColumns_SelectAll'.
    /// </summary>
    [Serializable]
    [System.Xml.Serialization.XmlRoot("gp_schemaColumns_SelectAllDataSet")]
    [ToolboxItem(true)]
    [System.Xml.Serialization.XmlSchemaProvider("GetTypedDataSetSchema")]
    [System.CodeDom.Compiler.GeneratedCode("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
    [System.ComponentModel.Design.HelpKeyword("vs.data.DataSet")]
    [DesignerCategory("code")]
    public class gp_schemaColumns_SelectAllDataSet : DataSet
    {
        private gp_schemaColumns_SelectAllDataTable tablegp_schemaColumns_SelectAll;

        private SchemaSerializationMode _schemaSerializationMode = SchemaSerializationMode.IncludeSchema;

        [DebuggerNonUserCode]
        public gp_schemaColumns_SelectAllDataSet()
        {
            this.BeginInit();
            this.InitClass();
            CollectionChangeEventHandler schemaChangedHandler = new CollectionChangeEventHandler(this.SchemaChanged);
            base.Tables.CollectionChanged += schemaChangedHandler;
            base.Relations.CollectionChanged += schemaChangedHandler;
            this.EndInit();
        }

        [DebuggerNonUserCode]
        protected gp_schemaColumns_SelectAllDataSet(SerializationInfo info, StreamingContext context)
            : base(info, context, false)
        {
            if (this.IsBinarySerialized(info, context))
            {
                this.InitVars(false);
                CollectionChangeEventHandler schemaChangedHandler = new CollectionChangeEventHandler(this.SchemaChanged);
                this.Tables.CollectionChanged += schemaChangedHandler;
                this.Relations.CollectionChanged += schemaChangedHandler;
                return;
            }

            string strSchema = (string)info.GetValue("XmlSchema", typeof(string));
            if (this.DetermineSchemaSerializationMode(info, context) == SchemaSerializationMode.IncludeSchema)
            {
                DataSet ds = new DataSet();
                XmlTextReader schemaReader = new XmlTextReader(new StringReader(strSchema));
                schemaReader.XmlResolver = null;
                ds.ReadXmlSchema(schemaReader);
                if (ds.Tables["gp_schemaColumns_SelectAll"] != null)
                {
                    base.Tables.Add(new gp_schemaColumns_SelectAllDataTable(ds.Tables["gp_schemaColumns_SelectAll"]));
                }
                this.DataSetName = ds.DataSetName;
                this.Prefix = ds.Prefix;
                this.Namespace = ds.Namespace;
                this.Locale = ds.Locale;
                this.CaseSensitive = ds.CaseSensitive;
                this.EnforceConstraints = ds.EnforceConstraints;
                this.Merge(ds, false, MissingSchemaAction.Add);
                this.InitVars();
            }
            else
            {
                XmlTextReader schemaReader = new XmlTextReader(new StringReader(strSchema));
                schemaReader.XmlResolver = null;
                this.ReadXmlSchema(schemaReader);
            }
            this.GetSerializationData(info, context);
            CollectionChangeEventHandler schemaChanged = new CollectionChangeEventHandler(this.SchemaChanged);
            base.Tables.CollectionChanged += schemaChanged;
            this.Relations.CollectionChanged += schemaChanged;
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        [DebuggerNonUserCode]
        [Browsable(false)]
        public gp_schemaColumns_SelectAllDataTable gp_schemaColumns_SelectAll
        {
            get { return this.tablegp_schemaColumns_SelectAll; }
        }

        [Browsable(true)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
        [DebuggerNonUserCode]
        public override SchemaSerializationMode SchemaSerializationMode
        {
            get { return this._schemaSerializationMode; }
            set { this._schemaSerializationMode = value; }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DebuggerNonUserCode]
        public new DataTableCollection Tables
        {
            get { return base.Tables; }
        }

        [DebuggerNonUserCode]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public new DataRelationCollection Relations
        {
            get { return base.Relations; }
        }

        [DebuggerNonUserCode]
        protected override void InitializeDerivedDataSet()
        {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        [DebuggerNonUserCode]
        public override DataSet Clone()
        {
            gp_schemaColumns_SelectAllDataSet cln = (gp_schemaColumns_SelectAllDataSet)base.Clone();
            cln.InitVars();
            cln.SchemaSerializationMode = this.SchemaSerializationMode;
            return cln;
        }

        [DebuggerNonUserCode]
        protected override bool ShouldSerializeTables()
        {
            return false;
        }

        [DebuggerNonUserCode]
        protected override bool ShouldSerializeRelations()
        {
            return false;
        }

        [DebuggerNonUserCode]
        protected override void ReadXmlSerializable(XmlReader reader)
        {
            if (this.DetermineSchemaSerializationMode(reader) == SchemaSerializationMode.IncludeSchema)
            {
                this.Reset();
                DataSet ds = new DataSet();
                ds.ReadXml(reader);
                if (ds.Tables["gp_schemaColumns_SelectAll"] != null)
                {
                    base.Tables.Add(new gp_schemaColumns_SelectAllDataTable(ds.Tables["gp_schemaColumns_SelectAll"]));
                }
                this.DataSetName = ds.DataSetName;
                this.Prefix = ds.Prefix;
                this.Namespace = ds.Namespace;
                this.Locale = ds.Locale;
                this.CaseSensitive = ds.CaseSensitive;
                this.EnforceConstraints = ds.EnforceConstraints;
                this.Merge(ds, false, MissingSchemaAction.Add);
                this.InitVars();
            }
            else
            {
                this.ReadXml(reader);
                this.InitVars();
            }
        }

        [DebuggerNonUserCode]
        protected override XmlSchema GetSchemaSerializable()
        {
            MemoryStream stream = new MemoryStream();
            this.WriteXmlSchema(new XmlTextWriter(stream, null));
            stream.Position = 0;
            return XmlSchema.Read(new XmlTextReader(stream), null);
        }

        [DebuggerNonUserCode]
        internal void InitVars()
        {
            this.InitVars(true);
        }

        [DebuggerNonUserCode]
        internal void InitVars(bool initTable)
        {
            this.tablegp_schemaColumns_SelectAll = (gp_schemaColumns_SelectAllDataTable)base.Tables["gp_schemaColumns_SelectAll"];
            if (initTable)
            {
                if (this.tablegp_schemaColumns_SelectAll != null)
                {
                    this.tablegp_schemaColumns_SelectAll.InitVars();
                }
            }
        }

        [DebuggerNonUserCode]
        private void InitClass()
        {
            this.DataSetName = "gp_schemaColumns_SelectAllDataSet";
            this.Prefix = "";
            this.Namespace = "http://tempuri.org/gp_schemaColumns_SelectAllDataSet.xsd";
            this.EnforceConstraints = true;
            this.SchemaSerializationMode = SchemaSerializationMode.IncludeSchema;
            this.tablegp_schemaColumns_SelectAll = new gp_schemaColumns_SelectAllDataTable();
            base.Tables.Add(this.tablegp_schemaColumns_SelectAll);
        }

        [DebuggerNonUserCode]
        private bool ShouldSerializegp_schemaColumns_SelectAll()
        {
            return false;
        }

        [DebuggerNonUserCode]
        private void SchemaChanged(object sender, CollectionChangeEventArgs e)
        {
            if (e.Action == CollectionChangeAction.Remove)
            {
                this.InitVars();
            }
        }

        [DebuggerNonUserCode]
        public static XmlSchemaComplexType GetTypedDataSetSchema(XmlSchemaSet xs)
        {
            gp_schemaColumns_SelectAllDataSet ds = new gp_schemaColumns_SelectAllDataSet();
            XmlSchemaComplexType type = new XmlSchemaComplexType();
            XmlSchemaSequence sequence = new XmlSchemaSequence();
            xs.Add(ds.GetSchemaSerializable());
            XmlSchemaAny any = new XmlSchemaAny();
            any.Namespace = ds.Namespace;
            sequence.Items.Add(any);
            type.Particle = sequence;
            return type;
        }

        public delegate void gp_schemaColumns_SelectAllRowChangeEventHandler(object sender, gp_schemaColumns_SelectAllRowChangeEvent e);

        /// <summary>
        ///     Strongly typed table for the results of 'gp_schemaColumns_SelectAll'.
        /// </summary>
        [Serializable]
        [System.CodeDom.Compiler.GeneratedCode("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        [System.Xml.Serialization.XmlSchemaProvider("GetTypedTableSchema")]
        public class gp_schemaColumns_SelectAllDataTable : DataTable, IEnumerable
        {
            private DataColumn columnObjectOwner;
            private DataColumn columnObjectName;
            private DataColumn columnName;
            private DataColumn columnObjectType;
            private DataColumn columnKey;
            private DataColumn columnDatatype;
            private DataColumn columnLength;
            private DataColumn columnPrecision;
            private DataColumn columnScale;
            private DataColumn columnAllow_Nulls;
            private DataColumn columnDefault_Value;
            private DataColumn columnDefault_Object;
            private DataColumn columnDefault_Owner;
            private DataColumn columnRule;
            private DataColumn columnRule_Owner;
            private DataColumn columnIdentity;
            private DataColumn columnIdentity_Seed;
            private DataColumn columnIdentity_Increment;
            private DataColumn columnIs_RowGUID;
            private DataColumn columnFormula;
            private DataColumn columnCollation;
            private DataColumn columnDescription;
            private DataColumn columnOrder;
            private DataColumn columnRecCount;
            private DataColumn columnUniqueCount;
            private DataColumn columnUniquePercentage;
            private DataColumn columnIsClusteredIndexCandidate;
            private DataColumn columnEmptyNotNULLStringCount;

            [DebuggerNonUserCode]
            public gp_schemaColumns_SelectAllDataTable()
            {
                this.TableName = "gp_schemaColumns_SelectAll";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            [DebuggerNonUserCode]
            internal gp_schemaColumns_SelectAllDataTable(DataTable table)
            {
                this.TableName = table.TableName;
                if (table.CaseSensitive != table.DataSet.CaseSensitive)
                {
                    this.CaseSensitive = table.CaseSensitive;
                }
                if (table.Locale.ToString() != table.DataSet.Locale.ToString())
                {
                    this.Locale = table.Locale;
                }
                if (table.Namespace != table.DataSet.Namespace)
                {
                    this.Namespace = table.Namespace;
                }
                this.Prefix = table.Prefix;
                this.MinimumCapacity = table.MinimumCapacity;
            }

            [DebuggerNonUserCode]
            protected gp_schemaColumns_SelectAllDataTable(SerializationInfo info, StreamingContext context)
                : base(info, context)
            {
                this.InitVars();
            }

            [DebuggerNonUserCode]
            public DataColumn ObjectOwnerColumn { get { return this.columnObjectOwner; } }

            [DebuggerNonUserCode]
            public DataColumn ObjectNameColumn { get { return this.columnObjectName; } }

            [DebuggerNonUserCode]
            public DataColumn NameColumn { get { return this.columnName; } }

            [DebuggerNonUserCode]
            public DataColumn ObjectTypeColumn { get { return this.columnObjectType; } }

            [DebuggerNonUserCode]
            public DataColumn KeyColumn { get { return this.columnKey; } }

            [DebuggerNonUserCode]
            public DataColumn DatatypeColumn { get { return this.columnDatatype; } }

            [DebuggerNonUserCode]
            public DataColumn LengthColumn { get { return this.columnLength; } }

            [DebuggerNonUserCode]
            public DataColumn PrecisionColumn { get { return this.columnPrecision; } }

            [DebuggerNonUserCode]
            public DataColumn ScaleColumn { get { return this.columnScale; } }

            [DebuggerNonUserCode]
            public DataColumn Allow_NullsColumn { get { return this.columnAllow_Nulls; } }

            [DebuggerNonUserCode]
            public DataColumn Default_ValueColumn { get { return this.columnDefault_Value; } }

            [DebuggerNonUserCode]
            public DataColumn Default_ObjectColumn { get { return this.columnDefault_Object; } }

            [DebuggerNonUserCode]
            public DataColumn Default_OwnerColumn { get { return this.columnDefault_Owner; } }

            [DebuggerNonUserCode]
            public DataColumn RuleColumn { get { return this.columnRule; } }

            [DebuggerNonUserCode]
            public DataColumn Rule_OwnerColumn { get { return this.columnRule_Owner; } }

            [DebuggerNonUserCode]
            public DataColumn IdentityColumn { get { return this.columnIdentity; } }

            [DebuggerNonUserCode]
            public DataColumn Identity_SeedColumn { get { return this.columnIdentity_Seed; } }

            [DebuggerNonUserCode]
            public DataColumn Identity_IncrementColumn { get { return this.columnIdentity_Increment; } }

            [DebuggerNonUserCode]
            public DataColumn Is_RowGUIDColumn { get { return this.columnIs_RowGUID; } }

            [DebuggerNonUserCode]
            public DataColumn FormulaColumn { get { return this.columnFormula; } }

            [DebuggerNonUserCode]
            public DataColumn CollationColumn { get { return this.columnCollation; } }

            [DebuggerNonUserCode]
            public DataColumn DescriptionColumn { get { return this.columnDescription; } }

            [DebuggerNonUserCode]
            public DataColumn OrderColumn { get { return this.columnOrder; } }

            [DebuggerNonUserCode]
            public DataColumn RecCountColumn { get { return this.columnRecCount; } }

            [DebuggerNonUserCode]
            public DataColumn UniqueCountColumn { get { return this.columnUniqueCount; } }

            [DebuggerNonUserCode]
            public DataColumn UniquePercentageColumn { get { return this.columnUniquePercentage; } }

            [DebuggerNonUserCode]
            public DataColumn IsClusteredIndexCandidateColumn { get { return this.columnIsClusteredIndexCandidate; } }

            [DebuggerNonUserCode]
            public DataColumn EmptyNotNULLStringCountColumn { get { return this.columnEmptyNotNULLStringCount; } }

            [Browsable(false)]
            [DebuggerNonUserCode]
            public int Count
            {
                get { return this.Rows.Count; }
            }

            [DebuggerNonUserCode]
            public gp_schemaColumns_SelectAllRow this[int index]
            {
                get { return (gp_schemaColumns_SelectAllRow)this.Rows[index]; }
            }

            public event gp_schemaColumns_SelectAllRowChangeEventHandler gp_schemaColumns_SelectAllRowChanging;

            public event gp_schemaColumns_SelectAllRowChangeEventHandler gp_schemaColumns_SelectAllRowChanged;

            public event gp_schemaColumns_SelectAllRowChangeEventHandler gp_schemaColumns_SelectAllRowDeleting;

            public event gp_schemaColumns_SelectAllRowChangeEventHandler gp_schemaColumns_SelectAllRowDeleted;

            [DebuggerNonUserCode]
            public void Addgp_schemaColumns_SelectAllRow(gp_schemaColumns_SelectAllRow row)
            {
                this.Rows.Add(row);
            }

            [DebuggerNonUserCode]
            public gp_schemaColumns_SelectAllRow Addgp_schemaColumns_SelectAllRow(string ObjectOwner, string ObjectName, string Name, string ObjectType, bool Key, string Datatype, int Length, int Precision, int Scale, bool Allow_Nulls, string Default_Value, bool Default_Object, string Default_Owner, string Rule, string Rule_Owner, bool Identity, int Identity_Seed, int Identity_Increment, bool Is_RowGUID, string Formula, string Collation, string Description, int Order, int RecCount, int UniqueCount, short UniquePercentage, bool IsClusteredIndexCandidate, int EmptyNotNULLStringCount)
            {
                gp_schemaColumns_SelectAllRow rowgp_schemaColumns_SelectAllRow = (gp_schemaColumns_SelectAllRow)this.NewRow();
                object[] columnValuesArray = new object[] {
                    ObjectOwner,
                    ObjectName,
                    Name,
                    ObjectType,
                    Key,
                    Datatype,
                    Length,
                    Precision,
                    Scale,
                    Allow_Nulls,
                    Default_Value,
                    Default_Object,
                    Default_Owner,
                    Rule,
                    Rule_Owner,
                    Identity,
                    Identity_Seed,
                    Identity_Increment,
                    Is_RowGUID,
                    Formula,
                    Collation,
                    Description,
                    Order,
                    RecCount,
                    UniqueCount,
                    UniquePercentage,
                    IsClusteredIndexCandidate,
                    EmptyNotNULLStringCount};
                rowgp_schemaColumns_SelectAllRow.ItemArray = columnValuesArray;
                this.Rows.Add(rowgp_schemaColumns_SelectAllRow);
                return rowgp_schemaColumns_SelectAllRow;
            }

            [DebuggerNonUserCode]
            public virtual IEnumerator GetEnumerator()
            {
                return this.Rows.GetEnumerator();
            }

            [DebuggerNonUserCode]
            public override DataTable Clone()
            {
                gp_schemaColumns_SelectAllDataTable cln = (gp_schemaColumns_SelectAllDataTable)base.Clone();
                cln.InitVars();
                return cln;
            }

            [DebuggerNonUserCode]
            protected override DataTable CreateInstance()
            {
                return new gp_schemaColumns_SelectAllDataTable();
            }

            [DebuggerNonUserCode]
            internal void InitVars()
            {
                this.columnObjectOwner = base.Columns["ObjectOwner"];
                this.columnObjectName = base.Columns["ObjectName"];
                this.columnName = base.Columns["Name"];
                this.columnObjectType = base.Columns["ObjectType"];
                this.columnKey = base.Columns["Key"];
                this.columnDatatype = base.Columns["Datatype"];
                this.columnLength = base.Columns["Length"];
                this.columnPrecision = base.Columns["Precision"];
                this.columnScale = base.Columns["Scale"];
                this.columnAllow_Nulls = base.Columns["Allow_Nulls"];
                this.columnDefault_Value = base.Columns["Default_Value"];
                this.columnDefault_Object = base.Columns["Default_Object"];
                this.columnDefault_Owner = base.Columns["Default_Owner"];
                this.columnRule = base.Columns["Rule"];
                this.columnRule_Owner = base.Columns["Rule_Owner"];
                this.columnIdentity = base.Columns["Identity"];
                this.columnIdentity_Seed = base.Columns["Identity_Seed"];
                this.columnIdentity_Increment = base.Columns["Identity_Increment"];
                this.columnIs_RowGUID = base.Columns["Is_RowGUID"];
                this.columnFormula = base.Columns["Formula"];
                this.columnCollation = base.Columns["Collation"];
                this.columnDescription = base.Columns["Description"];
                this.columnOrder = base.Columns["Order"];
                this.columnRecCount = base.Columns["RecCount"];
                this.columnUniqueCount = base.Columns["UniqueCount"];
                this.columnUniquePercentage = base.Columns["UniquePercentage"];
                this.columnIsClusteredIndexCandidate = base.Columns["IsClusteredIndexCandidate"];
                this.columnEmptyNotNULLStringCount = base.Columns["EmptyNotNULLStringCount"];
            }

            [DebuggerNonUserCode]
            private DataColumn AddTypedColumn(string columnName, Type dataType)
            {
                DataColumn column = new DataColumn(columnName, dataType, null, MappingType.Element);
                column.ExtendedProperties.Add("typedName", columnName);
                base.Columns.Add(column);
                return column;
            }

            [DebuggerNonUserCode]
            private void InitClass()
            {
                this.columnObjectOwner = this.AddTypedColumn("ObjectOwner", typeof(string));
                this.columnObjectName = this.AddTypedColumn("ObjectName", typeof(string));
                this.columnName = this.AddTypedColumn("Name", typeof(string));
                this.columnObjectType = this.AddTypedColumn("ObjectType", typeof(string));
                this.columnKey = this.AddTypedColumn("Key", typeof(bool));
                this.columnDatatype = this.AddTypedColumn("Datatype", typeof(string));
                this.columnLength = this.AddTypedColumn("Length", typeof(int));
                this.columnPrecision = this.AddTypedColumn("Precision", typeof(int));
                this.columnScale = this.AddTypedColumn("Scale", typeof(int));
                this.columnAllow_Nulls = this.AddTypedColumn("Allow_Nulls", typeof(bool));
                this.columnDefault_Value = this.AddTypedColumn("Default_Value", typeof(string));
                this.columnDefault_Object = this.AddTypedColumn("Default_Object", typeof(bool));
                this.columnDefault_Owner = this.AddTypedColumn("Default_Owner", typeof(string));
                this.columnRule = this.AddTypedColumn("Rule", typeof(string));
                this.columnRule_Owner = this.AddTypedColumn("Rule_Owner", typeof(string));
                this.columnIdentity = this.AddTypedColumn("Identity", typeof(bool));
                this.columnIdentity_Seed = this.AddTypedColumn("Identity_Seed", typeof(int));
                this.columnIdentity_Increment = this.AddTypedColumn("Identity_Increment", typeof(int));
                this.columnIs_RowGUID = this.AddTypedColumn("Is_RowGUID", typeof(bool));
                this.columnFormula = this.AddTypedColumn("Formula", typeof(string));
                this.columnCollation = this.AddTypedColumn("Collation", typeof(string));
                this.columnDescription = this.AddTypedColumn("Description", typeof(string));
                this.columnOrder = this.AddTypedColumn("Order", typeof(int));
                this.columnRecCount = this.AddTypedColumn("RecCount", typeof(int));
                this.columnUniqueCount = this.AddTypedColumn("UniqueCount", typeof(int));
                this.columnUniquePercentage = this.AddTypedColumn("UniquePercentage", typeof(short));
                this.columnIsClusteredIndexCandidate = this.AddTypedColumn("IsClusteredIndexCandidate", typeof(bool));
                this.columnEmptyNotNULLStringCount = this.AddTypedColumn("EmptyNotNULLStringCount", typeof(int));

                this.columnObjectOwner.Caption = "Object Owner";
                this.columnObjectName.Caption = "Object Name";
                this.columnObjectType.Caption = "Object Type";
                this.columnKey.AllowDBNull = false;
                this.columnAllow_Nulls.AllowDBNull = false;
                this.columnAllow_Nulls.Caption = "Allow Nulls";
                this.columnDefault_Value.Caption = "Default Value";
                this.columnDefault_Object.AllowDBNull = false;
                this.columnDefault_Object.Caption = "Default Object";
                this.columnDefault_Owner.Caption = "Default Owner";
                this.columnRule_Owner.Caption = "Rule Owner";
                this.columnIdentity.AllowDBNull = false;
                this.columnIdentity_Seed.Caption = "Identity Seed";
                this.columnIdentity_Increment.Caption = "Identity Increment";
                this.columnIs_RowGUID.AllowDBNull = false;
                this.columnIs_RowGUID.Caption = "Is Row GUID";
                this.columnRecCount.Caption = "Rec Count";
                this.columnUniqueCount.Caption = "Unique Count";
                this.columnUniquePercentage.Caption = "Unique Percentage";
                this.columnIsClusteredIndexCandidate.AllowDBNull = false;
                this.columnIsClusteredIndexCandidate.Caption = "Is Clustered Index Candidate";
                this.columnEmptyNotNULLStringCount.Caption = "Empty Not NULLString Count";
            }

            [DebuggerNonUserCode]
            public gp_schemaColumns_SelectAllRow Newgp_schemaColumns_SelectAllRow()
            {
                return (gp_schemaColumns_SelectAllRow)this.NewRow();
            }

            [DebuggerNonUserCode]
            protected override DataRow NewRowFromBuilder(DataRowBuilder builder)
            {
                return new gp_schemaColumns_SelectAllRow(builder);
            }

            [DebuggerNonUserCode]
            protected override Type GetRowType()
            {
                return typeof(gp_schemaColumns_SelectAllRow);
            }

            [DebuggerNonUserCode]
            protected override void OnRowChanged(DataRowChangeEventArgs e)
            {
                base.OnRowChanged(e);
                if (this.gp_schemaColumns_SelectAllRowChanged != null)
                {
                    this.gp_schemaColumns_SelectAllRowChanged(this, new gp_schemaColumns_SelectAllRowChangeEvent((gp_schemaColumns_SelectAllRow)e.Row, e.Action));
                }
            }

            [DebuggerNonUserCode]
            protected override void OnRowChanging(DataRowChangeEventArgs e)
            {
                base.OnRowChanging(e);
                if (this.gp_schemaColumns_SelectAllRowChanging != null)
                {
                    this.gp_schemaColumns_SelectAllRowChanging(this, new gp_schemaColumns_SelectAllRowChangeEvent((gp_schemaColumns_SelectAllRow)e.Row, e.Action));
                }
            }

            [DebuggerNonUserCode]
            protected override void OnRowDeleted(DataRowChangeEventArgs e)
            {
                base.OnRowDeleted(e);
                if (this.gp_schemaColumns_SelectAllRowDeleted != null)
                {
                    this.gp_schemaColumns_SelectAllRowDeleted(this, new gp_schemaColumns_SelectAllRowChangeEvent((gp_schemaColumns_SelectAllRow)e.Row, e.Action));
                }
            }

            [DebuggerNonUserCode]
            protected override void OnRowDeleting(DataRowChangeEventArgs e)
            {
                base.OnRowDeleting(e);
                if (this.gp_schemaColumns_SelectAllRowDeleting != null)
                {
                    this.gp_schemaColumns_SelectAllRowDeleting(this, new gp_schemaColumns_SelectAllRowChangeEvent((gp_schemaColumns_SelectAllRow)e.Row, e.Action));
                }
            }

            [DebuggerNonUserCode]
            public void Removegp_schemaColumns_SelectAllRow(gp_schemaColumns_SelectAllRow row)
            {
                this.Rows.Remove(row);
            }

            [DebuggerNonUserCode]
            public static XmlSchemaComplexType GetTypedTableSchema(XmlSchemaSet xs)
            {
                XmlSchemaComplexType type = new XmlSchemaComplexType();
                XmlSchemaSequence sequence = new XmlSchemaSequence();
                gp_schemaColumns_SelectAllDataSet ds = new gp_schemaColumns_SelectAllDataSet();
                xs.Add(ds.GetSchemaSerializable());

                XmlSchemaAny any1 = new XmlSchemaAny();
                any1.Namespace = "http://www.w3.org/2001/XMLSchema";
                any1.MinOccurs = 0;
                any1.MaxOccurs = decimal.MaxValue;
                any1.ProcessContents = XmlSchemaContentProcessing.Lax;
                sequence.Items.Add(any1);

                XmlSchemaAny any2 = new XmlSchemaAny();
                any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1";
                any2.MinOccurs = 1;
                any2.ProcessContents = XmlSchemaContentProcessing.Lax;
                sequence.Items.Add(any2);

                XmlSchemaAttribute attribute1 = new XmlSchemaAttribute();
                attribute1.Name = "namespace";
                attribute1.FixedValue = ds.Namespace;
                type.Attributes.Add(attribute1);

                XmlSchemaAttribute attribute2 = new XmlSchemaAttribute();
                attribute2.Name = "tableTypeName";
                attribute2.FixedValue = "gp_schemaColumns_SelectAllDataTable";
                type.Attributes.Add(attribute2);

                type.Particle = sequence;
                return type;
            }
        }

        /// <summary>
        ///     Strongly typed row of the 'gp_schemaColumns_SelectAll' table.
        /// </summary>
        [System.CodeDom.Compiler.GeneratedCode("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        public class gp_schemaColumns_SelectAllRow : DataRow
        {
            private gp_schemaColumns_SelectAllDataTable tablegp_schemaColumns_SelectAll;

            [DebuggerNonUserCode]
            internal gp_schemaColumns_SelectAllRow(DataRowBuilder rb)
                : base(rb)
            {
                this.tablegp_schemaColumns_SelectAll = (gp_schemaColumns_SelectAllDataTable)this.Table;
            }

            [DebuggerNonUserCode]
            private object GetTypedValue(DataColumn column, string columnName)
            {
                object value = this[column];
                if (value is DBNull)
                {
                    throw new StrongTypingException("The value for column '" + columnName + "' in table 'gp_schemaColumns_SelectAll' is DBNull.", new InvalidCastException());
                }
                return value;
            }

            [DebuggerNonUserCode]
            public string ObjectOwner
            {
                get { return (string)this.GetTypedValue(this.tablegp_schemaColumns_SelectAll.ObjectOwnerColumn, "ObjectOwner"); }
                set { this[this.tablegp_schemaColumns_SelectAll.ObjectOwnerColumn] = value; }
            }

            [DebuggerNonUserCode]
            public string ObjectName
            {
                get { return (string)this.GetTypedValue(this.tablegp_schemaColumns_SelectAll.ObjectNameColumn, "ObjectName"); }
                set { this[this.tablegp_schemaColumns_SelectAll.ObjectNameColumn] = value; }
            }

            [DebuggerNonUserCode]
            public string Name
            {
                get { return (string)this.GetTypedValue(this.tablegp_schemaColumns_SelectAll.NameColumn, "Name"); }
                set { this[this.tablegp_schemaColumns_SelectAll.NameColumn] = value; }
            }

            [DebuggerNonUserCode]
            public string ObjectType
            {
                get { return (string)this.GetTypedValue(this.tablegp_schemaColumns_SelectAll.ObjectTypeColumn, "ObjectType"); }
                set { this[this.tablegp_schemaColumns_SelectAll.ObjectTypeColumn] = value; }
            }

            [DebuggerNonUserCode]
            public bool Key
            {
                get { return (bool)this[this.tablegp_schemaColumns_SelectAll.KeyColumn]; }
                set { this[this.tablegp_schemaColumns_SelectAll.KeyColumn] = value; }
            }

            [DebuggerNonUserCode]
            public string Datatype
            {
                get { return (string)this.GetTypedValue(this.tablegp_schemaColumns_SelectAll.DatatypeColumn, "Datatype"); }
                set { this[this.tablegp_schemaColumns_SelectAll.DatatypeColumn] = value; }
            }

            [DebuggerNonUserCode]
            public int Length
            {
                get { return (int)this.GetTypedValue(this.tablegp_schemaColumns_SelectAll.LengthColumn, "Length"); }
                set { this[this.tablegp_schemaColumns_SelectAll.LengthColumn] = value; }
            }

            [DebuggerNonUserCode]
            public int Precision
            {
                get { return (int)this.GetTypedValue(this.tablegp_schemaColumns_SelectAll.PrecisionColumn, "Precision"); }
                set { this[this.tablegp_schemaColumns_SelectAll.PrecisionColumn] = value; }
            }

            [DebuggerNonUserCode]
            public int Scale
            {
                get { return (int)this.GetTypedValue(this.tablegp_schemaColumns_SelectAll.ScaleColumn, "Scale"); }
                set { this[this.tablegp_schemaColumns_SelectAll.ScaleColumn] = value; }
            }

            [DebuggerNonUserCode]
            public bool Allow_Nulls
            {
                get { return (bool)this[this.tablegp_schemaColumns_SelectAll.Allow_NullsColumn]; }
                set { this[this.tablegp_schemaColumns_SelectAll.Allow_NullsColumn] = value; }
            }

            [DebuggerNonUserCode]
            public string Default_Value
            {
                get { return (string)this.GetTypedValue(this.tablegp_schemaColumns_SelectAll.Default_ValueColumn, "Default_Value"); }
                set { this[this.tablegp_schemaColumns_SelectAll.Default_ValueColumn] = value; }
            }

            [DebuggerNonUserCode]
            public bool Default_Object
            {
                get { return (bool)this[this.tablegp_schemaColumns_SelectAll.Default_ObjectColumn]; }
                set { this[this.tablegp_schemaColumns_SelectAll.Default_ObjectColumn] = value; }
            }

            [DebuggerNonUserCode]
            public string Default_Owner
            {
                get { return (string)this.GetTypedValue(this.tablegp_schemaColumns_SelectAll.Default_OwnerColumn, "Default_Owner"); }
                set { this[this.tablegp_schemaColumns_SelectAll.Default_OwnerColumn] = value; }
            }

            [DebuggerNonUserCode]
            public string Rule
            {
                get { return (string)this.GetTypedValue(this.tablegp_schemaColumns_SelectAll.RuleColumn, "Rule"); }
                set { this[this.tablegp_schemaColumns_SelectAll.RuleColumn] = value; }
            }

            [DebuggerNonUserCode]
            public string Rule_Owner
            {
                get { return (string)this.GetTypedValue(this.tablegp_schemaColumns_SelectAll.Rule_OwnerColumn, "Rule_Owner"); }
                set { this[this.tablegp_schemaColumns_SelectAll.Rule_OwnerColumn] = value; }
            }

            [DebuggerNonUserCode]
            public bool Identity
            {
                get { return (bool)this[this.tablegp_schemaColumns_SelectAll.IdentityColumn]; }
                set { this[this.tablegp_schemaColumns_SelectAll.IdentityColumn] = value; }
            }

            [DebuggerNonUserCode]
            public int Identity_Seed
            {
                get { return (int)this.GetTypedValue(this.tablegp_schemaColumns_SelectAll.Identity_SeedColumn, "Identity_Seed"); }
                set { this[this.tablegp_schemaColumns_SelectAll.Identity_SeedColumn] = value; }
            }

            [DebuggerNonUserCode]
            public int Identity_Increment
            {
                get { return (int)this.GetTypedValue(this.tablegp_schemaColumns_SelectAll.Identity_IncrementColumn, "Identity_Increment"); }
                set { this[this.tablegp_schemaColumns_SelectAll.Identity_IncrementColumn] = value; }
            }

            [DebuggerNonUserCode]
            public bool Is_RowGUID
            {
                get { return (bool)this[this.tablegp_schemaColumns_SelectAll.Is_RowGUIDColumn]; }
                set { this[this.tablegp_schemaColumns_SelectAll.Is_RowGUIDColumn] = value; }
            }

            [DebuggerNonUserCode]
            public string Formula
            {
                get { return (string)this.GetTypedValue(this.tablegp_schemaColumns_SelectAll.FormulaColumn, "Formula"); }
                set { this[this.tablegp_schemaColumns_SelectAll.FormulaColumn] = value; }
            }

            [DebuggerNonUserCode]
            public string Collation
            {
                get { return (string)this.GetTypedValue(this.tablegp_schemaColumns_SelectAll.CollationColumn, "Collation"); }
                set { this[this.tablegp_schemaColumns_SelectAll.CollationColumn] = value; }
            }

            [DebuggerNonUserCode]
            public string Description
            {
                get { return (string)this.GetTypedValue(this.tablegp_schemaColumns_SelectAll.DescriptionColumn, "Description"); }
                set { this[this.tablegp_schemaColumns_SelectAll.DescriptionColumn] = value; }
            }

            [DebuggerNonUserCode]
            public int Order
            {
                get { return (int)this.GetTypedValue(this.tablegp_schemaColumns_SelectAll.OrderColumn, "Order"); }
                set { this[this.tablegp_schemaColumns_SelectAll.OrderColumn] = value; }
            }

            [DebuggerNonUserCode]
            public int RecCount
            {
                get { return (int)this.GetTypedValue(this.tablegp_schemaColumns_SelectAll.RecCountColumn, "RecCount"); }
                set { this[this.tablegp_schemaColumns_SelectAll.RecCountColumn] = value; }
            }

            [DebuggerNonUserCode]
            public int UniqueCount
            {
                get { return (int)this.GetTypedValue(this.tablegp_schemaColumns_SelectAll.UniqueCountColumn, "UniqueCount"); }
                set { this[this.tablegp_schemaColumns_SelectAll.UniqueCountColumn] = value; }
            }

            [DebuggerNonUserCode]
            public short UniquePercentage
            {
                get { return (short)this.GetTypedValue(this.tablegp_schemaColumns_SelectAll.UniquePercentageColumn, "UniquePercentage"); }
                set { this[this.tablegp_schemaColumns_SelectAll.UniquePercentageColumn] = value; }
            }

            [DebuggerNonUserCode]
            public bool IsClusteredIndexCandidate
            {
                get { return (bool)this[this.tablegp_schemaColumns_SelectAll.IsClusteredIndexCandidateColumn]; }
                set { this[this.tablegp_schemaColumns_SelectAll.IsClusteredIndexCandidateColumn] = value; }
            }

            [DebuggerNonUserCode]
            public int EmptyNotNULLStringCount
            {
                get { return (int)this.GetTypedValue(this.tablegp_schemaColumns_SelectAll.EmptyNotNULLStringCountColumn, "EmptyNotNULLStringCount"); }
                set { this[this.tablegp_schemaColumns_SelectAll.EmptyNotNULLStringCountColumn] = value; }
            }

            [DebuggerNonUserCode]
            public bool IsObjectOwnerNull() { return this.IsNull(this.tablegp_schemaColumns_SelectAll.ObjectOwnerColumn); }

            [DebuggerNonUserCode]
            public void SetObjectOwnerNull() { this[this.tablegp_schemaColumns_SelectAll.ObjectOwnerColumn] = Convert.DBNull; }

            [DebuggerNonUserCode]
            public bool IsObjectNameNull() { return this.IsNull(this.tablegp_schemaColumns_SelectAll.ObjectNameColumn); }

            [DebuggerNonUserCode]
            public void SetObjectNameNull() { this[this.tablegp_schemaColumns_SelectAll.ObjectNameColumn] = Convert.DBNull; }

            [DebuggerNonUserCode]
            public bool IsNameNull() { return this.IsNull(this.tablegp_schemaColumns_SelectAll.NameColumn); }

            [DebuggerNonUserCode]
            public void SetNameNull() { this[this.tablegp_schemaColumns_SelectAll.NameColumn] = Convert.DBNull; }

            [DebuggerNonUserCode]
            public bool IsObjectTypeNull() { return this.IsNull(this.tablegp_schemaColumns_SelectAll.ObjectTypeColumn); }

            [DebuggerNonUserCode]
            public void SetObjectTypeNull() { this[this.tablegp_schemaColumns_SelectAll.ObjectTypeColumn] = Convert.DBNull; }

            [DebuggerNonUserCode]
            public bool IsDatatypeNull() { return this.IsNull(this.tablegp_schemaColumns_SelectAll.DatatypeColumn); }

            [DebuggerNonUserCode]
            public void SetDatatypeNull() { this[this.tablegp_schemaColumns_SelectAll.DatatypeColumn] = Convert.DBNull; }

            [DebuggerNonUserCode]
            public bool IsLengthNull() { return this.IsNull(this.tablegp_schemaColumns_SelectAll.LengthColumn); }

            [DebuggerNonUserCode]
            public void SetLengthNull() { this[this.tablegp_schemaColumns_SelectAll.LengthColumn] = Convert.DBNull; }

            [DebuggerNonUserCode]
            public bool IsPrecisionNull() { return this.IsNull(this.tablegp_schemaColumns_SelectAll.PrecisionColumn); }

            [DebuggerNonUserCode]
            public void SetPrecisionNull() { this[this.tablegp_schemaColumns_SelectAll.PrecisionColumn] = Convert.DBNull; }

            [DebuggerNonUserCode]
            public bool IsScaleNull() { return this.IsNull(this.tablegp_schemaColumns_SelectAll.ScaleColumn); }

            [DebuggerNonUserCode]
            public void SetScaleNull() { this[this.tablegp_schemaColumns_SelectAll.ScaleColumn] = Convert.DBNull; }

            [DebuggerNonUserCode]
            public bool IsDefault_ValueNull() { return this.IsNull(this.tablegp_schemaColumns_SelectAll.Default_ValueColumn); }

            [DebuggerNonUserCode]
            public void SetDefault_ValueNull() { this[this.tablegp_schemaColumns_SelectAll.Default_ValueColumn] = Convert.DBNull; }

            [DebuggerNonUserCode]
            public bool IsDefault_OwnerNull() { return this.IsNull(this.tablegp_schemaColumns_SelectAll.Default_OwnerColumn); }

            [DebuggerNonUserCode]
            public void SetDefault_OwnerNull() { this[this.tablegp_schemaColumns_SelectAll.Default_OwnerColumn] = Convert.DBNull; }

            [DebuggerNonUserCode]
            public bool IsRuleNull() { return this.IsNull(this.tablegp_schemaColumns_SelectAll.RuleColumn); }

            [DebuggerNonUserCode]
            public void SetRuleNull() { this[this.tablegp_schemaColumns_SelectAll.RuleColumn] = Convert.DBNull; }

            [DebuggerNonUserCode]
            public bool IsRule_OwnerNull() { return this.IsNull(this.tablegp_schemaColumns_SelectAll.Rule_OwnerColumn); }

            [DebuggerNonUserCode]
            public void SetRule_OwnerNull() { this[this.tablegp_schemaColumns_SelectAll.Rule_OwnerColumn] = Convert.DBNull; }

            [DebuggerNonUserCode]
            public bool IsIdentity_SeedNull() { return this.IsNull(this.tablegp_schemaColumns_SelectAll.Identity_SeedColumn); }

            [DebuggerNonUserCode]
            public void SetIdentity_SeedNull() { this[this.tablegp_schemaColumns_SelectAll.Identity_SeedColumn] = Convert.DBNull; }

            [DebuggerNonUserCode]
            public bool IsIdentity_IncrementNull() { return this.IsNull(this.tablegp_schemaColumns_SelectAll.Identity_IncrementColumn); }

            [DebuggerNonUserCode]
            public void SetIdentity_IncrementNull() { this[this.tablegp_schemaColumns_SelectAll.Identity_IncrementColumn] = Convert.DBNull; }

            [DebuggerNonUserCode]
            public bool IsFormulaNull() { return this.IsNull(this.tablegp_schemaColumns_SelectAll.FormulaColumn); }

            [DebuggerNonUserCode]
            public void SetFormulaNull() { this[this.tablegp_schemaColumns_SelectAll.FormulaColumn] = Convert.DBNull; }

            [DebuggerNonUserCode]
            public bool IsCollationNull() { return this.IsNull(this.tablegp_schemaColumns_SelectAll.CollationColumn); }

            [DebuggerNonUserCode]
            public void SetCollationNull() { this[this.tablegp_schemaColumns_SelectAll.CollationColumn] = Convert.DBNull; }

            [DebuggerNonUserCode]
            public bool IsDescriptionNull() { return this.IsNull(this.tablegp_schemaColumns_SelectAll.DescriptionColumn); }

            [DebuggerNonUserCode]
            public void SetDescriptionNull() { this[this.tablegp_schemaColumns_SelectAll.DescriptionColumn] = Convert.DBNull; }

            [DebuggerNonUserCode]
            public bool IsOrderNull() { return this.IsNull(this.tablegp_schemaColumns_SelectAll.OrderColumn); }

            [DebuggerNonUserCode]
            public void SetOrderNull() { this[this.tablegp_schemaColumns_SelectAll.OrderColumn] = Convert.DBNull; }

            [DebuggerNonUserCode]
            public bool IsRecCountNull() { return this.IsNull(this.tablegp_schemaColumns_SelectAll.RecCountColumn); }

            [DebuggerNonUserCode]
            public void SetRecCountNull() { this[this.tablegp_schemaColumns_SelectAll.RecCountColumn] = Convert.DBNull; }

            [DebuggerNonUserCode]
            public bool IsUniqueCountNull() { return this.IsNull(this.tablegp_schemaColumns_SelectAll.UniqueCountColumn); }

            [DebuggerNonUserCode]
            public void SetUniqueCountNull() { this[this.tablegp_schemaColumns_SelectAll.UniqueCountColumn] = Convert.DBNull; }

            [DebuggerNonUserCode]
            public bool IsUniquePercentageNull() { return this.IsNull(this.tablegp_schemaColumns_SelectAll.UniquePercentageColumn); }

            [DebuggerNonUserCode]
            public void SetUniquePercentageNull() { this[this.tablegp_schemaColumns_SelectAll.UniquePercentageColumn] = Convert.DBNull; }

            [DebuggerNonUserCode]
            public bool IsEmptyNotNULLStringCountNull() { return this.IsNull(this.tablegp_schemaColumns_SelectAll.EmptyNotNULLStringCountColumn); }

            [DebuggerNonUserCode]
            public void SetEmptyNotNULLStringCountNull() { this[this.tablegp_schemaColumns_SelectAll.EmptyNotNULLStringCountColumn] = Convert.DBNull; }
        }

        /// <summary>
        ///     Row event argument class for the 'gp_schemaColumns_SelectAll' table.
        /// </summary>
        [System.CodeDom.Compiler.GeneratedCode("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        public class gp_schemaColumns_SelectAllRowChangeEvent : EventArgs
        {
            private gp_schemaColumns_SelectAllRow eventRow;

            private DataRowAction eventAction;

            [DebuggerNonUserCode]
            public gp_schemaColumns_SelectAllRowChangeEvent(gp_schemaColumns_SelectAllRow row, DataRowAction action)
            {
                this.eventRow = row;
                this.eventAction = action;
            }

            [DebuggerNonUserCode]
            public gp_schemaColumns_SelectAllRow Row
            {
                get { return this.eventRow; }
            }

            [DebuggerNonUserCode]
            public DataRowAction Action
            {
                get { return this.eventAction; }
            }
        }
    }
}

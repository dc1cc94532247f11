#pragma warning disable 1591

namespace CYVETO.SQLAuditor.RAD.Data {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    [global::System.Serializable()]
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    [global::System.ComponentModel.ToolboxItem(true)]
    [global::System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema")]
    [global::System.Xml.Serialization.XmlRootAttribute("qrySchemaIndexColumnListDataSet")]
    [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")]
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
    public class qrySchemaIndexColumnListDataSet : global::System.Data.DataSet {
        private qrySchemaIndexColumnListDataTable tableqrySchemaIndexColumnList;

        private global::System.Data.SchemaSerializationMode _schemaSerializationMode = global::System.Data.SchemaSerializationMode.IncludeSchema;

        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public qrySchemaIndexColumnListDataSet() {
            this.BeginInit();
            this.InitClass();
            global::System.ComponentModel.CollectionChangeEventHandler schemaChangedHandler1 = new global::System.ComponentModel.CollectionChangeEventHandler(this.SchemaChanged);
            base.Tables.CollectionChanged += schemaChangedHandler1;
            base.Relations.CollectionChanged += schemaChangedHandler1;
            this.EndInit();
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected qrySchemaIndexColumnListDataSet(global::System.Runtime.Serialization.SerializationInfo info, global::System.Runtime.Serialization.StreamingContext context) : 
                base(info, context, false) {
            if ((this.IsBinarySerialized(info, context) == true)) {
                this.InitVars(false);
                global::System.ComponentModel.CollectionChangeEventHandler schemaChangedHandler1 = new global::System.ComponentModel.CollectionChangeEventHandler(this.SchemaChanged);
                this.Tables.CollectionChanged += schemaChangedHandler1;
                this.Relations.CollectionChanged += schemaChangedHandler1;
                return;
            }
            string strSchema = ((string)(info.GetValue("XmlSchema", typeof(string))));
            if ((this.DetermineSchemaSerializationMode(info, context) == global::System.Data.SchemaSerializationMode.IncludeSchema)) {
                global::System.Data.DataSet ds = new global::System.Data.DataSet();
                ds.ReadXmlSchema(new global::System.Xml.XmlTextReader(new global::System.IO.StringReader(strSchema)));
                if ((ds.Tables["qrySchemaIndexColumnList"] != null)) {
                    base.Tables.Add(new qrySchemaIndexColumnListDataTable(ds.Tables["qrySchemaIndexColumnList"]));
                }
                this.DataSetName = ds.DataSetName;
                this.Prefix = ds.Prefix;
                this.Namespace = ds.Namespace;
                this.Locale = ds.Locale;
                this.CaseSensitive = ds.CaseSensitive;
                this.EnforceConstraints = ds.EnforceConstraints;
                this.Merge(ds, false, global::System.Data.MissingSchemaAction.Add);
                this.InitVars();
            }
            else {
                this.ReadXmlSchema(new global::System.Xml.XmlTextReader(new global::System.IO.StringReader(strSchema)));
            }
            this.GetSerializationData(info, context);
            global::System.ComponentModel.CollectionChangeEventHandler schemaChangedHandler = new global::System.ComponentModel.CollectionChangeEventHandler(this.SchemaChanged);
            base.Tables.CollectionChanged += schemaChangedHandler;
            this.Relations.CollectionChanged += schemaChangedHandler;
        }
        
        [global::System.ComponentModel.Browsable(false)]
        [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Content)]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public qrySchemaIndexColumnListDataTable qrySchemaIndexColumnList {
            get {
                return this.tableqrySchemaIndexColumnList;
            }
        }
        
        [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Visible)]
        [global::System.ComponentModel.Browsable(true)]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public override global::System.Data.SchemaSerializationMode SchemaSerializationMode {
            get {
                return this._schemaSerializationMode;
            }
            set {
                this._schemaSerializationMode = value;
            }
        }
        
        [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public new global::System.Data.DataTableCollection Tables {
            get {
                return base.Tables;
            }
        }
        
        [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public new global::System.Data.DataRelationCollection Relations {
            get {
                return base.Relations;
            }
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void InitializeDerivedDataSet() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public override global::System.Data.DataSet Clone() {
            qrySchemaIndexColumnListDataSet cln = ((qrySchemaIndexColumnListDataSet)(base.Clone()));
            cln.InitVars();
            cln.SchemaSerializationMode = this.SchemaSerializationMode;
            return cln;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override bool ShouldSerializeTables() {
            return false;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override bool ShouldSerializeRelations() {
            return false;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void ReadXmlSerializable(global::System.Xml.XmlReader reader) {
            if ((this.DetermineSchemaSerializationMode(reader) == global::System.Data.SchemaSerializationMode.IncludeSchema)) {
                this.Reset();
                global::System.Data.DataSet ds = new global::System.Data.DataSet();
                ds.ReadXml(reader);
                if ((ds.Tables["qrySchemaIndexColumnList"] != null)) {
                    base.Tables.Add(new qrySchemaIndexColumnListDataTable(ds.Tables["qrySchemaIndexColumnList"]));
                }
                this.DataSetName = ds.DataSetName;
                this.Prefix = ds.Prefix;
                this.Namespace = ds.Namespace;
                this.Locale = ds.Locale;
                this.CaseSensitive = ds.CaseSensitive;
                this.EnforceConstraints = ds.EnforceConstraints;
                this.Merge(ds, false, global::System.Data.MissingSchemaAction.Add);
                this.InitVars();
            }
            else {
                this.ReadXml(reader);
                this.InitVars();
            }
        }

        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override global::System.Xml.Schema.XmlSchema GetSchemaSerializable() {
            global::System.IO.MemoryStream stream = new global::System.IO.MemoryStream();
            this.WriteXmlSchema(new global::System.Xml.XmlTextWriter(stream, null));
            stream.Position = 0;
            return global::System.Xml.Schema.XmlSchema.Read(new global::System.Xml.XmlTextReader(stream), null);
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        internal void InitVars() {
            this.InitVars(true);
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        internal void InitVars(bool initTable) {
            this.tableqrySchemaIndexColumnList = ((qrySchemaIndexColumnListDataTable)(base.Tables["qrySchemaIndexColumnList"]));
            if ((initTable == true)) {
                if ((this.tableqrySchemaIndexColumnList != null)) {
                    this.tableqrySchemaIndexColumnList.InitVars();
                }
            }
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void InitClass() {
            this.DataSetName = "qrySchemaIndexColumnListDataSet";
            this.Prefix = "";
            this.Namespace = "http://tempuri.org/qrySchemaIndexColumnListDataSet.xsd";
            this.EnforceConstraints = true;
            this.SchemaSerializationMode = global::System.Data.SchemaSerializationMode.IncludeSchema;
            this.tableqrySchemaIndexColumnList = new qrySchemaIndexColumnListDataTable();
            base.Tables.Add(this.tableqrySchemaIndexColumnList);
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private bool ShouldSerializeqrySchemaIndexColumnList() {
            return false;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void SchemaChanged(object sender, global::System.ComponentModel.CollectionChangeEventArgs e) {
            if ((e.Action == global::System.ComponentModel.CollectionChangeAction.Remove)) {
                this.InitVars();
            }
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public static global::System.Xml.Schema.XmlSchemaComplexType GetTypedDataSetSchema(global::System.Xml.Schema.XmlSchemaSet xs) {
            qrySchemaIndexColumnListDataSet ds = new qrySchemaIndexColumnListDataSet();
            global::System.Xml.Schema.XmlSchemaComplexType type = new global::System.Xml.Schema.XmlSchemaComplexType();
            global::System.Xml.Schema.XmlSchemaSequence sequence = new global::System.Xml.Schema.XmlSchemaSequence();
            xs.Add(ds.GetSchemaSerializable());
            global::System.Xml.Schema.XmlSchemaAny any = new global::System.Xml.Schema.XmlSchemaAny();
            any.Namespace = ds.Namespace;
            sequence.Items.Add(any);
            type.Particle = sequence;
            return type;
        }
        
        public delegate void qrySchemaIndexColumnListRowChangeEventHandler(object sender, qrySchemaIndexColumnListRowChangeEvent e);

        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        [global::System.Serializable()]
        [global::System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        public class qrySchemaIndexColumnListDataTable : global::System.Data.DataTable, global::System.Collections.IEnumerable {
            
            private global::System.Data.DataColumn columnIndexName;
            
            private global::System.Data.DataColumn columnObjectOwner;
            
            private global::System.Data.DataColumn columnObjectName;
            
            private global::System.Data.DataColumn columnName;
            
            private global::System.Data.DataColumn columnObjectType;
            
            private global::System.Data.DataColumn columnKey;
            
            private global::System.Data.DataColumn columnDatatype;
            
            private global::System.Data.DataColumn columnLength;
            
            private global::System.Data.DataColumn columnPrecision;
            
            private global::System.Data.DataColumn columnScale;
            
            private global::System.Data.DataColumn columnAllow_Nulls;
            
            private global::System.Data.DataColumn columnDefault_Value;
            
            private global::System.Data.DataColumn columnDefault_Object;
            
            private global::System.Data.DataColumn columnDefault_Owner;
            
            private global::System.Data.DataColumn columnRule;
            
            private global::System.Data.DataColumn columnRule_Owner;
            
            private global::System.Data.DataColumn columnIdentity;
            
            private global::System.Data.DataColumn columnIdentity_Seed;
            
            private global::System.Data.DataColumn columnIdentity_Increment;
            
            private global::System.Data.DataColumn columnIs_RowGUID;
            
            private global::System.Data.DataColumn columnFormula;
            
            private global::System.Data.DataColumn columnCollation;
            
            private global::System.Data.DataColumn columnDescription;
            
            private global::System.Data.DataColumn columnOrder;
            
            private global::System.Data.DataColumn columnRecCount;
            
            private global::System.Data.DataColumn columnUniqueCount;
            
            private global::System.Data.DataColumn columnUniquePercentage;
            
            private global::System.Data.DataColumn columnIsClusteredIndexCandidate;
            
            private global::System.Data.DataColumn columnEmptyNotNULLStringCount;

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public qrySchemaIndexColumnListDataTable() {
                this.TableName = "qrySchemaIndexColumnList";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal qrySchemaIndexColumnListDataTable(global::System.Data.DataTable table) {
                this.TableName = table.TableName;
                if ((table.CaseSensitive != table.DataSet.CaseSensitive)) {
                    this.CaseSensitive = table.CaseSensitive;
                }
                if ((table.Locale.ToString() != table.DataSet.Locale.ToString())) {
                    this.Locale = table.Locale;
                }
                if ((table.Namespace != table.DataSet.Namespace)) {
                    this.Namespace = table.Namespace;
                }
                this.Prefix = table.Prefix;
                this.MinimumCapacity = table.MinimumCapacity;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected qrySchemaIndexColumnListDataTable(global::System.Runtime.Serialization.SerializationInfo info, global::System.Runtime.Serialization.StreamingContext context) : 
                    base(info, context) {
                this.InitVars();
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn IndexNameColumn {
                get {
                    return this.columnIndexName;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn ObjectOwnerColumn {
                get {
                    return this.columnObjectOwner;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn ObjectNameColumn {
                get {
                    return this.columnObjectName;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn NameColumn {
                get {
                    return this.columnName;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn ObjectTypeColumn {
                get {
                    return this.columnObjectType;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn KeyColumn {
                get {
                    return this.columnKey;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn DatatypeColumn {
                get {
                    return this.columnDatatype;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn LengthColumn {
                get {
                    return this.columnLength;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn PrecisionColumn {
                get {
                    return this.columnPrecision;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn ScaleColumn {
                get {
                    return this.columnScale;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn Allow_NullsColumn {
                get {
                    return this.columnAllow_Nulls;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn Default_ValueColumn {
                get {
                    return this.columnDefault_Value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn Default_ObjectColumn {
                get {
                    return this.columnDefault_Object;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn Default_OwnerColumn {
                get {
                    return this.columnDefault_Owner;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn RuleColumn {
                get {
                    return this.columnRule;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn Rule_OwnerColumn {
                get {
                    return this.columnRule_Owner;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn IdentityColumn {
                get {
                    return this.columnIdentity;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn Identity_SeedColumn {
                get {
                    return this.columnIdentity_Seed;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn Identity_IncrementColumn {
                get {
                    return this.columnIdentity_Increment;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn Is_RowGUIDColumn {
                get {
                    return this.columnIs_RowGUID;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn FormulaColumn {
                get {
                    return this.columnFormula;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn CollationColumn {
                get {
                    return this.columnCollation;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn DescriptionColumn {
                get {
                    return this.columnDescription;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn OrderColumn {
                get {
                    return this.columnOrder;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn RecCountColumn {
                get {
                    return this.columnRecCount;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn UniqueCountColumn {
                get {
                    return this.columnUniqueCount;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn UniquePercentageColumn {
                get {
                    return this.columnUniquePercentage;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn IsClusteredIndexCandidateColumn {
                get {
                    return this.columnIsClusteredIndexCandidate;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn EmptyNotNULLStringCountColumn {
                get {
                    return this.columnEmptyNotNULLStringCount;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.ComponentModel.Browsable(false)]
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public qrySchemaIndexColumnListRow this[int index] {
                get {
                    return ((qrySchemaIndexColumnListRow)(this.Rows[index]));
                }
            }
            
            public event qrySchemaIndexColumnListRowChangeEventHandler qrySchemaIndexColumnListRowChanging;
            
            public event qrySchemaIndexColumnListRowChangeEventHandler qrySchemaIndexColumnListRowChanged;
            
            public event qrySchemaIndexColumnListRowChangeEventHandler qrySchemaIndexColumnListRowDeleting;
            
            public event qrySchemaIndexColumnListRowChangeEventHandler qrySchemaIndexColumnListRowDeleted;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void AddqrySchemaIndexColumnListRow(qrySchemaIndexColumnListRow row) {
                this.Rows.Add(row);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public qrySchemaIndexColumnListRow AddqrySchemaIndexColumnListRow(string IndexName, string ObjectOwner, string ObjectName, string Name, string ObjectType, bool Key, string Datatype, int Length, int Precision, int Scale, bool Allow_Nulls, string Default_Value, bool Default_Object, string Default_Owner, string Rule, string Rule_Owner, bool Identity, int Identity_Seed, int Identity_Increment, bool Is_RowGUID, string Formula, string Collation, string Description, int Order, int RecCount, int UniqueCount, short UniquePercentage, bool IsClusteredIndexCandidate, int EmptyNotNULLStringCount) {
                qrySchemaIndexColumnListRow rowqrySchemaIndexColumnListRow = ((qrySchemaIndexColumnListRow)(this.NewRow()));
                rowqrySchemaIndexColumnListRow.ItemArray = new object[] {
                        IndexName,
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
                this.Rows.Add(rowqrySchemaIndexColumnListRow);
                return rowqrySchemaIndexColumnListRow;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public virtual global::System.Collections.IEnumerator GetEnumerator() {
                return this.Rows.GetEnumerator();
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public override global::System.Data.DataTable Clone() {
                qrySchemaIndexColumnListDataTable cln = ((qrySchemaIndexColumnListDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override global::System.Data.DataTable CreateInstance() {
                return new qrySchemaIndexColumnListDataTable();
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal void InitVars() {
                this.columnIndexName = base.Columns["IndexName"];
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
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            private void InitClass() {
                this.columnIndexName = new global::System.Data.DataColumn("IndexName", typeof(string), null, global::System.Data.MappingType.Element);
                columnIndexName.ExtendedProperties.Add("typedName", "IndexName");
                base.Columns.Add(this.columnIndexName);
                this.columnObjectOwner = new global::System.Data.DataColumn("ObjectOwner", typeof(string), null, global::System.Data.MappingType.Element);
                columnObjectOwner.ExtendedProperties.Add("typedName", "ObjectOwner");
                base.Columns.Add(this.columnObjectOwner);
                this.columnObjectName = new global::System.Data.DataColumn("ObjectName", typeof(string), null, global::System.Data.MappingType.Element);
                columnObjectName.ExtendedProperties.Add("typedName", "ObjectName");
                base.Columns.Add(this.columnObjectName);
                this.columnName = new global::System.Data.DataColumn("Name", typeof(string), null, global::System.Data.MappingType.Element);
                columnName.ExtendedProperties.Add("typedName", "Name");
                base.Columns.Add(this.columnName);
                this.columnObjectType = new global::System.Data.DataColumn("ObjectType", typeof(string), null, global::System.Data.MappingType.Element);
                columnObjectType.ExtendedProperties.Add("typedName", "ObjectType");
                base.Columns.Add(this.columnObjectType);
                this.columnKey = new global::System.Data.DataColumn("Key", typeof(bool), null, global::System.Data.MappingType.Element);
                columnKey.ExtendedProperties.Add("typedName", "Key");
                base.Columns.Add(this.columnKey);
                this.columnDatatype = new global::System.Data.DataColumn("Datatype", typeof(string), null, global::System.Data.MappingType.Element);
                columnDatatype.ExtendedProperties.Add("typedName", "Datatype");
                base.Columns.Add(this.columnDatatype);
                this.columnLength = new global::System.Data.DataColumn("Length", typeof(int), null, global::System.Data.MappingType.Element);
                columnLength.ExtendedProperties.Add("typedName", "Length");
                base.Columns.Add(this.columnLength);
                this.columnPrecision = new global::System.Data.DataColumn("Precision", typeof(int), null, global::System.Data.MappingType.Element);
                columnPrecision.ExtendedProperties.Add("typedName", "Precision");
                base.Columns.Add(this.columnPrecision);
                this.columnScale = new global::System.Data.DataColumn("Scale", typeof(int), null, global::System.Data.MappingType.Element);
                columnScale.ExtendedProperties.Add("typedName", "Scale");
                base.Columns.Add(this.columnScale);
                this.columnAllow_Nulls = new global::System.Data.DataColumn("Allow_Nulls", typeof(bool), null, global::System.Data.MappingType.Element);
                columnAllow_Nulls.ExtendedProperties.Add("typedName", "Allow_Nulls");
                base.Columns.Add(this.columnAllow_Nulls);
                this.columnDefault_Value = new global::System.Data.DataColumn("Default_Value", typeof(string), null, global::System.Data.MappingType.Element);
                columnDefault_Value.ExtendedProperties.Add("typedName", "Default_Value");
                base.Columns.Add(this.columnDefault_Value);
                this.columnDefault_Object = new global::System.Data.DataColumn("Default_Object", typeof(bool), null, global::System.Data.MappingType.Element);
                columnDefault_Object.ExtendedProperties.Add("typedName", "Default_Object");
                base.Columns.Add(this.columnDefault_Object);
                this.columnDefault_Owner = new global::System.Data.DataColumn("Default_Owner", typeof(string), null, global::System.Data.MappingType.Element);
                columnDefault_Owner.ExtendedProperties.Add("typedName", "Default_Owner");
                base.Columns.Add(this.columnDefault_Owner);
                this.columnRule = new global::System.Data.DataColumn("Rule", typeof(string), null, global::System.Data.MappingType.Element);
                columnRule.ExtendedProperties.Add("typedName", "Rule");
                base.Columns.Add(this.columnRule);
                this.columnRule_Owner = new global::System.Data.DataColumn("Rule_Owner", typeof(string), null, global::System.Data.MappingType.Element);
                columnRule_Owner.ExtendedProperties.Add("typedName", "Rule_Owner");
                base.Columns.Add(this.columnRule_Owner);
                this.columnIdentity = new global::System.Data.DataColumn("Identity", typeof(bool), null, global::System.Data.MappingType.Element);
                columnIdentity.ExtendedProperties.Add("typedName", "Identity");
                base.Columns.Add(this.columnIdentity);
                this.columnIdentity_Seed = new global::System.Data.DataColumn("Identity_Seed", typeof(int), null, global::System.Data.MappingType.Element);
                columnIdentity_Seed.ExtendedProperties.Add("typedName", "Identity_Seed");
                base.Columns.Add(this.columnIdentity_Seed);
                this.columnIdentity_Increment = new global::System.Data.DataColumn("Identity_Increment", typeof(int), null, global::System.Data.MappingType.Element);
                columnIdentity_Increment.ExtendedProperties.Add("typedName", "Identity_Increment");
                base.Columns.Add(this.columnIdentity_Increment);
                this.columnIs_RowGUID = new global::System.Data.DataColumn("Is_RowGUID", typeof(bool), null, global::System.Data.MappingType.Element);
                columnIs_RowGUID.ExtendedProperties.Add("typedName", "Is_RowGUID");
                base.Columns.Add(this.columnIs_RowGUID);
                this.columnFormula = new global::System.Data.DataColumn("Formula", typeof(string), null, global::System.Data.MappingType.Element);
                columnFormula.ExtendedProperties.Add("typedName", "Formula");
                base.Columns.Add(this.columnFormula);
                this.columnCollation = new global::System.Data.DataColumn("Collation", typeof(string), null, global::System.Data.MappingType.Element);
                columnCollation.ExtendedProperties.Add("typedName", "Collation");
                base.Columns.Add(this.columnCollation);
                this.columnDescription = new global::System.Data.DataColumn("Description", typeof(string), null, global::System.Data.MappingType.Element);
                columnDescription.ExtendedProperties.Add("typedName", "Description");
                base.Columns.Add(this.columnDescription);
                this.columnOrder = new global::System.Data.DataColumn("Order", typeof(int), null, global::System.Data.MappingType.Element);
                columnOrder.ExtendedProperties.Add("typedName", "Order");
                base.Columns.Add(this.columnOrder);
                this.columnRecCount = new global::System.Data.DataColumn("RecCount", typeof(int), null, global::System.Data.MappingType.Element);
                columnRecCount.ExtendedProperties.Add("typedName", "RecCount");
                base.Columns.Add(this.columnRecCount);
                this.columnUniqueCount = new global::System.Data.DataColumn("UniqueCount", typeof(int), null, global::System.Data.MappingType.Element);
                columnUniqueCount.ExtendedProperties.Add("typedName", "UniqueCount");
                base.Columns.Add(this.columnUniqueCount);
                this.columnUniquePercentage = new global::System.Data.DataColumn("UniquePercentage", typeof(short), null, global::System.Data.MappingType.Element);
                columnUniquePercentage.ExtendedProperties.Add("typedName", "UniquePercentage");
                base.Columns.Add(this.columnUniquePercentage);
                this.columnIsClusteredIndexCandidate = new global::System.Data.DataColumn("IsClusteredIndexCandidate", typeof(bool), null, global::System.Data.MappingType.Element);
                columnIsClusteredIndexCandidate.ExtendedProperties.Add("typedName", "IsClusteredIndexCandidate");
                base.Columns.Add(this.columnIsClusteredIndexCandidate);
                this.columnEmptyNotNULLStringCount = new global::System.Data.DataColumn("EmptyNotNULLStringCount", typeof(int), null, global::System.Data.MappingType.Element);
                columnEmptyNotNULLStringCount.ExtendedProperties.Add("typedName", "EmptyNotNULLStringCount");
                base.Columns.Add(this.columnEmptyNotNULLStringCount);
                this.columnIndexName.Caption = "Index Name";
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
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public qrySchemaIndexColumnListRow NewqrySchemaIndexColumnListRow() {
                return ((qrySchemaIndexColumnListRow)(this.NewRow()));
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new qrySchemaIndexColumnListRow(builder);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override global::System.Type GetRowType() {
                return typeof(qrySchemaIndexColumnListRow);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override void OnRowChanged(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowChanged(e);
                if ((this.qrySchemaIndexColumnListRowChanged != null)) {
                    this.qrySchemaIndexColumnListRowChanged(this, new qrySchemaIndexColumnListRowChangeEvent(((qrySchemaIndexColumnListRow)(e.Row)), e.Action));
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override void OnRowChanging(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowChanging(e);
                if ((this.qrySchemaIndexColumnListRowChanging != null)) {
                    this.qrySchemaIndexColumnListRowChanging(this, new qrySchemaIndexColumnListRowChangeEvent(((qrySchemaIndexColumnListRow)(e.Row)), e.Action));
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override void OnRowDeleted(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowDeleted(e);
                if ((this.qrySchemaIndexColumnListRowDeleted != null)) {
                    this.qrySchemaIndexColumnListRowDeleted(this, new qrySchemaIndexColumnListRowChangeEvent(((qrySchemaIndexColumnListRow)(e.Row)), e.Action));
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override void OnRowDeleting(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowDeleting(e);
                if ((this.qrySchemaIndexColumnListRowDeleting != null)) {
                    this.qrySchemaIndexColumnListRowDeleting(this, new qrySchemaIndexColumnListRowChangeEvent(((qrySchemaIndexColumnListRow)(e.Row)), e.Action));
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void RemoveqrySchemaIndexColumnListRow(qrySchemaIndexColumnListRow row) {
                this.Rows.Remove(row);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public static global::System.Xml.Schema.XmlSchemaComplexType GetTypedTableSchema(global::System.Xml.Schema.XmlSchemaSet xs) {
                global::System.Xml.Schema.XmlSchemaComplexType type = new global::System.Xml.Schema.XmlSchemaComplexType();
                global::System.Xml.Schema.XmlSchemaSequence sequence = new global::System.Xml.Schema.XmlSchemaSequence();
                qrySchemaIndexColumnListDataSet ds = new qrySchemaIndexColumnListDataSet();
                xs.Add(ds.GetSchemaSerializable());
                global::System.Xml.Schema.XmlSchemaAny any1 = new global::System.Xml.Schema.XmlSchemaAny();
                any1.Namespace = "http://www.w3.org/2001/XMLSchema";
                any1.MinOccurs = new decimal(0);
                any1.MaxOccurs = decimal.MaxValue;
                any1.ProcessContents = global::System.Xml.Schema.XmlSchemaContentProcessing.Lax;
                sequence.Items.Add(any1);
                global::System.Xml.Schema.XmlSchemaAny any2 = new global::System.Xml.Schema.XmlSchemaAny();
                any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1";
                any2.MinOccurs = new decimal(1);
                any2.ProcessContents = global::System.Xml.Schema.XmlSchemaContentProcessing.Lax;
                sequence.Items.Add(any2);
                global::System.Xml.Schema.XmlSchemaAttribute attribute1 = new global::System.Xml.Schema.XmlSchemaAttribute();
                attribute1.Name = "namespace";
                attribute1.FixedValue = ds.Namespace;
                type.Attributes.Add(attribute1);
                global::System.Xml.Schema.XmlSchemaAttribute attribute2 = new global::System.Xml.Schema.XmlSchemaAttribute();
                attribute2.Name = "tableTypeName";
                attribute2.FixedValue = "qrySchemaIndexColumnListDataTable";
                type.Attributes.Add(attribute2);
                type.Particle = sequence;
                return type;
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        public class qrySchemaIndexColumnListRow : global::System.Data.DataRow {
            
            private qrySchemaIndexColumnListDataTable tableqrySchemaIndexColumnList;

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal qrySchemaIndexColumnListRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
                this.tableqrySchemaIndexColumnList = ((qrySchemaIndexColumnListDataTable)(this.Table));
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string IndexName {
                get {
                    try {
                        return ((string)(this[this.tableqrySchemaIndexColumnList.IndexNameColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'IndexName\' in table \'qrySchemaIndexColumnList\' is DBNull" +
                                ".", e);
                    }
                }
                set {
                    this[this.tableqrySchemaIndexColumnList.IndexNameColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string ObjectOwner {
                get {
                    try {
                        return ((string)(this[this.tableqrySchemaIndexColumnList.ObjectOwnerColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'ObjectOwner\' in table \'qrySchemaIndexColumnList\' is DBNu" +
                                "ll.", e);
                    }
                }
                set {
                    this[this.tableqrySchemaIndexColumnList.ObjectOwnerColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string ObjectName {
                get {
                    try {
                        return ((string)(this[this.tableqrySchemaIndexColumnList.ObjectNameColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'ObjectName\' in table \'qrySchemaIndexColumnList\' is DBNu" +
                                "ll.", e);
                    }
                }
                set {
                    this[this.tableqrySchemaIndexColumnList.ObjectNameColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string Name {
                get {
                    try {
                        return ((string)(this[this.tableqrySchemaIndexColumnList.NameColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'Name\' in table \'qrySchemaIndexColumnList\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableqrySchemaIndexColumnList.NameColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string ObjectType {
                get {
                    try {
                        return ((string)(this[this.tableqrySchemaIndexColumnList.ObjectTypeColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'ObjectType\' in table \'qrySchemaIndexColumnList\' is DBNu" +
                                "ll.", e);
                    }
                }
                set {
                    this[this.tableqrySchemaIndexColumnList.ObjectTypeColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Key {
                get {
                    return ((bool)(this[this.tableqrySchemaIndexColumnList.KeyColumn]));
                }
                set {
                    this[this.tableqrySchemaIndexColumnList.KeyColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string Datatype {
                get {
                    try {
                        return ((string)(this[this.tableqrySchemaIndexColumnList.DatatypeColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'Datatype\' in table \'qrySchemaIndexColumnList\' is DBNu" +
                                "ll.", e);
                    }
                }
                set {
                    this[this.tableqrySchemaIndexColumnList.DatatypeColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int Length {
                get {
                    try {
                        return ((int)(this[this.tableqrySchemaIndexColumnList.LengthColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'Length\' in table \'qrySchemaIndexColumnList\' is DBNull." +
                                "", e);
                    }
                }
                set {
                    this[this.tableqrySchemaIndexColumnList.LengthColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int Precision {
                get {
                    try {
                        return ((int)(this[this.tableqrySchemaIndexColumnList.PrecisionColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'Precision\' in table \'qrySchemaIndexColumnList\' is DBNu" +
                                "ll.", e);
                    }
                }
                set {
                    this[this.tableqrySchemaIndexColumnList.PrecisionColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int Scale {
                get {
                    try {
                        return ((int)(this[this.tableqrySchemaIndexColumnList.ScaleColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'Scale\' in table \'qrySchemaIndexColumnList\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableqrySchemaIndexColumnList.ScaleColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Allow_Nulls {
                get {
                    return ((bool)(this[this.tableqrySchemaIndexColumnList.Allow_NullsColumn]));
                }
                set {
                    this[this.tableqrySchemaIndexColumnList.Allow_NullsColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string Default_Value {
                get {
                    try {
                        return ((string)(this[this.tableqrySchemaIndexColumnList.Default_ValueColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'Default_Value\' in table \'qrySchemaIndexColumnList\' is DB" +
                                "Null.", e);
                    }
                }
                set {
                    this[this.tableqrySchemaIndexColumnList.Default_ValueColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Default_Object {
                get {
                    return ((bool)(this[this.tableqrySchemaIndexColumnList.Default_ObjectColumn]));
                }
                set {
                    this[this.tableqrySchemaIndexColumnList.Default_ObjectColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string Default_Owner {
                get {
                    try {
                        return ((string)(this[this.tableqrySchemaIndexColumnList.Default_OwnerColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'Default_Owner\' in table \'qrySchemaIndexColumnList\' is D" +
                                "BNull.", e);
                    }
                }
                set {
                    this[this.tableqrySchemaIndexColumnList.Default_OwnerColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string Rule {
                get {
                    try {
                        return ((string)(this[this.tableqrySchemaIndexColumnList.RuleColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'Rule\' in table \'qrySchemaIndexColumnList\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableqrySchemaIndexColumnList.RuleColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string Rule_Owner {
                get {
                    try {
                        return ((string)(this[this.tableqrySchemaIndexColumnList.Rule_OwnerColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'Rule_Owner\' in table \'qrySchemaIndexColumnList\' is DBNu" +
                                "ll.", e);
                    }
                }
                set {
                    this[this.tableqrySchemaIndexColumnList.Rule_OwnerColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Identity {
                get {
                    return ((bool)(this[this.tableqrySchemaIndexColumnList.IdentityColumn]));
                }
                set {
                    this[this.tableqrySchemaIndexColumnList.IdentityColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int Identity_Seed {
                get {
                    try {
                        return ((int)(this[this.tableqrySchemaIndexColumnList.Identity_SeedColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'Identity_Seed\' in table \'qrySchemaIndexColumnList\' is D" +
                                "BNull.", e);
                    }
                }
                set {
                    this[this.tableqrySchemaIndexColumnList.Identity_SeedColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int Identity_Increment {
                get {
                    try {
                        return ((int)(this[this.tableqrySchemaIndexColumnList.Identity_IncrementColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'Identity_Increment\' in table \'qrySchemaIndexColumnList" +
                                "\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableqrySchemaIndexColumnList.Identity_IncrementColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Is_RowGUID {
                get {
                    return ((bool)(this[this.tableqrySchemaIndexColumnList.Is_RowGUIDColumn]));
                }
                set {
                    this[this.tableqrySchemaIndexColumnList.Is_RowGUIDColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string Formula {
                get {
                    try {
                        return ((string)(this[this.tableqrySchemaIndexColumnList.FormulaColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'Formula\' in table \'qrySchemaIndexColumnList\' is DBNull" +
                                ".", e);
                    }
                }
                set {
                    this[this.tableqrySchemaIndexColumnList.FormulaColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string Collation {
                get {
                    try {
                        return ((string)(this[this.tableqrySchemaIndexColumnList.CollationColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'Collation\' in table \'qrySchemaIndexColumnList\' is DBNu" +
                                "ll.", e);
                    }
                }
                set {
                    this[this.tableqrySchemaIndexColumnList.CollationColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string Description {
                get {
                    try {
                        return ((string)(this[this.tableqrySchemaIndexColumnList.DescriptionColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'Description\' in table \'qrySchemaIndexColumnList\' is D" +
                                "BNull.", e);
                    }
                }
                set {
                    this[this.tableqrySchemaIndexColumnList.DescriptionColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int Order {
                get {
                    try {
                        return ((int)(this[this.tableqrySchemaIndexColumnList.OrderColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'Order\' in table \'qrySchemaIndexColumnList\' is DBNull." +
                                "", e);
                    }
                }
                set {
                    this[this.tableqrySchemaIndexColumnList.OrderColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int RecCount {
                get {
                    try {
                        return ((int)(this[this.tableqrySchemaIndexColumnList.RecCountColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'RecCount\' in table \'qrySchemaIndexColumnList\' is DBNu" +
                                "ll.", e);
                    }
                }
                set {
                    this[this.tableqrySchemaIndexColumnList.RecCountColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int UniqueCount {
                get {
                    try {
                        return ((int)(this[this.tableqrySchemaIndexColumnList.UniqueCountColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'UniqueCount\' in table \'qrySchemaIndexColumnList\' is D" +
                                "BNull.", e);
                    }
                }
                set {
                    this[this.tableqrySchemaIndexColumnList.UniqueCountColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public short UniquePercentage {
                get {
                    try {
                        return ((short)(this[this.tableqrySchemaIndexColumnList.UniquePercentageColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'UniquePercentage\' in table \'qrySchemaIndexColumnList\'" +
                                " is DBNull.", e);
                    }
                }
                set {
                    this[this.tableqrySchemaIndexColumnList.UniquePercentageColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsClusteredIndexCandidate {
                get {
                    return ((bool)(this[this.tableqrySchemaIndexColumnList.IsClusteredIndexCandidateColumn]));
                }
                set {
                    this[this.tableqrySchemaIndexColumnList.IsClusteredIndexCandidateColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int EmptyNotNULLStringCount {
                get {
                    try {
                        return ((int)(this[this.tableqrySchemaIndexColumnList.EmptyNotNULLStringCountColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'EmptyNotNULLStringCount\' in table \'qrySchemaIndexColu" +
                                "mnList\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableqrySchemaIndexColumnList.EmptyNotNULLStringCountColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsIndexNameNull() {
                return this.IsNull(this.tableqrySchemaIndexColumnList.IndexNameColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetIndexNameNull() {
                this[this.tableqrySchemaIndexColumnList.IndexNameColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsObjectOwnerNull() {
                return this.IsNull(this.tableqrySchemaIndexColumnList.ObjectOwnerColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetObjectOwnerNull() {
                this[this.tableqrySchemaIndexColumnList.ObjectOwnerColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsObjectNameNull() {
                return this.IsNull(this.tableqrySchemaIndexColumnList.ObjectNameColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetObjectNameNull() {
                this[this.tableqrySchemaIndexColumnList.ObjectNameColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsNameNull() {
                return this.IsNull(this.tableqrySchemaIndexColumnList.NameColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetNameNull() {
                this[this.tableqrySchemaIndexColumnList.NameColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsObjectTypeNull() {
                return this.IsNull(this.tableqrySchemaIndexColumnList.ObjectTypeColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetObjectTypeNull() {
                this[this.tableqrySchemaIndexColumnList.ObjectTypeColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsDatatypeNull() {
                return this.IsNull(this.tableqrySchemaIndexColumnList.DatatypeColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetDatatypeNull() {
                this[this.tableqrySchemaIndexColumnList.DatatypeColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsLengthNull() {
                return this.IsNull(this.tableqrySchemaIndexColumnList.LengthColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetLengthNull() {
                this[this.tableqrySchemaIndexColumnList.LengthColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsPrecisionNull() {
                return this.IsNull(this.tableqrySchemaIndexColumnList.PrecisionColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetPrecisionNull() {
                this[this.tableqrySchemaIndexColumnList.PrecisionColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsScaleNull() {
                return this.IsNull(this.tableqrySchemaIndexColumnList.ScaleColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetScaleNull() {
                this[this.tableqrySchemaIndexColumnList.ScaleColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsDefault_ValueNull() {
                return this.IsNull(this.tableqrySchemaIndexColumnList.Default_ValueColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetDefault_ValueNull() {
                this[this.tableqrySchemaIndexColumnList.Default_ValueColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsDefault_OwnerNull() {
                return this.IsNull(this.tableqrySchemaIndexColumnList.Default_OwnerColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetDefault_OwnerNull() {
                this[this.tableqrySchemaIndexColumnList.Default_OwnerColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsRuleNull() {
                return this.IsNull(this.tableqrySchemaIndexColumnList.RuleColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetRuleNull() {
                this[this.tableqrySchemaIndexColumnList.RuleColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsRule_OwnerNull() {
                return this.IsNull(this.tableqrySchemaIndexColumnList.Rule_OwnerColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetRule_OwnerNull() {
                this[this.tableqrySchemaIndexColumnList.Rule_OwnerColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsIdentity_SeedNull() {
                return this.IsNull(this.tableqrySchemaIndexColumnList.Identity_SeedColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetIdentity_SeedNull() {
                this[this.tableqrySchemaIndexColumnList.Identity_SeedColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsIdentity_IncrementNull() {
                return this.IsNull(this.tableqrySchemaIndexColumnList.Identity_IncrementColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetIdentity_IncrementNull() {
                this[this.tableqrySchemaIndexColumnList.Identity_IncrementColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsFormulaNull() {
                return this.IsNull(this.tableqrySchemaIndexColumnList.FormulaColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetFormulaNull() {
                this[this.tableqrySchemaIndexColumnList.FormulaColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsCollationNull() {
                return this.IsNull(this.tableqrySchemaIndexColumnList.CollationColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetCollationNull() {
                this[this.tableqrySchemaIndexColumnList.CollationColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsDescriptionNull() {
                return this.IsNull(this.tableqrySchemaIndexColumnList.DescriptionColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetDescriptionNull() {
                this[this.tableqrySchemaIndexColumnList.DescriptionColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsOrderNull() {
                return this.IsNull(this.tableqrySchemaIndexColumnList.OrderColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetOrderNull() {
                this[this.tableqrySchemaIndexColumnList.OrderColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsRecCountNull() {
                return this.IsNull(this.tableqrySchemaIndexColumnList.RecCountColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetRecCountNull() {
                this[this.tableqrySchemaIndexColumnList.RecCountColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsUniqueCountNull() {
                return this.IsNull(this.tableqrySchemaIndexColumnList.UniqueCountColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetUniqueCountNull() {
                this[this.tableqrySchemaIndexColumnList.UniqueCountColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsUniquePercentageNull() {
                return this.IsNull(this.tableqrySchemaIndexColumnList.UniquePercentageColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetUniquePercentageNull() {
                this[this.tableqrySchemaIndexColumnList.UniquePercentageColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsEmptyNotNULLStringCountNull() {
                return this.IsNull(this.tableqrySchemaIndexColumnList.EmptyNotNULLStringCountColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetEmptyNotNULLStringCountNull() {
                this[this.tableqrySchemaIndexColumnList.EmptyNotNULLStringCountColumn] = global::System.Convert.DBNull;
            }
        }
        
        /// <summary>
        ///Row event argument class
        ///</summary>
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        public class qrySchemaIndexColumnListRowChangeEvent : global::System.EventArgs {
            
            private qrySchemaIndexColumnListRow eventRow;

            private global::System.Data.DataRowAction eventAction;

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public qrySchemaIndexColumnListRowChangeEvent(qrySchemaIndexColumnListRow row, global::System.Data.DataRowAction action) {
                this.eventRow = row;
                this.eventAction = action;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public qrySchemaIndexColumnListRow Row {
                get {
                    return this.eventRow;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataRowAction Action {
                get {
                    return this.eventAction;
                }
            }
        }
    }
}

#pragma warning restore 1591

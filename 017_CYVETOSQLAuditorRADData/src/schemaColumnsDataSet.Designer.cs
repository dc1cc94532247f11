namespace CYVETO.SQLAuditor.RAD.Data {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    [global::System.Serializable()]
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    [global::System.ComponentModel.ToolboxItem(true)]
    [global::System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema")]
    [global::System.Xml.Serialization.XmlRootAttribute("schemaColumnsDataSet")]
    [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")]
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
    public class schemaColumnsDataSet : global::System.Data.DataSet {
        private schemaColumnsDataTable tableschemaColumns;

        private global::System.Data.SchemaSerializationMode _schemaSerializationMode = global::System.Data.SchemaSerializationMode.IncludeSchema;

        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public schemaColumnsDataSet() {
            this.BeginInit();
            this.InitClass();
            global::System.ComponentModel.CollectionChangeEventHandler schemaChangedHandler1 = new global::System.ComponentModel.CollectionChangeEventHandler(this.SchemaChanged);
            this.Tables.CollectionChanged += schemaChangedHandler1;
            this.Relations.CollectionChanged += schemaChangedHandler1;
            this.EndInit();
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected schemaColumnsDataSet(global::System.Runtime.Serialization.SerializationInfo info, global::System.Runtime.Serialization.StreamingContext context) : 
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
                if ((ds.Tables["schemaColumns"] != null)) {
                    this.Tables.Add(new schemaColumnsDataTable(ds.Tables["schemaColumns"]));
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
            this.Tables.CollectionChanged += schemaChangedHandler;
            this.Relations.CollectionChanged += schemaChangedHandler;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.ComponentModel.Browsable(false)]
        [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Content)]
        public schemaColumnsDataTable schemaColumns {
            get {
                return this.tableschemaColumns;
            }
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.ComponentModel.Browsable(true)]
        [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Visible)]
        public override global::System.Data.SchemaSerializationMode SchemaSerializationMode {
            get {
                return this._schemaSerializationMode;
            }
            set {
                this._schemaSerializationMode = value;
            }
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public new global::System.Data.DataTableCollection Tables {
            get {
                return base.Tables;
            }
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Hidden)]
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
            schemaColumnsDataSet cln = ((schemaColumnsDataSet)(base.Clone()));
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
                if ((ds.Tables["schemaColumns"] != null)) {
                    this.Tables.Add(new schemaColumnsDataTable(ds.Tables["schemaColumns"]));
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
            this.tableschemaColumns = ((schemaColumnsDataTable)(base.Tables["schemaColumns"]));
            if ((initTable == true)) {
                if ((this.tableschemaColumns != null)) {
                    this.tableschemaColumns.InitVars();
                }
            }
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void InitClass() {
            this.DataSetName = "schemaColumnsDataSet";
            this.Prefix = "";
            this.Namespace = "http://tempuri.org/schemaColumnsDataSet.xsd";
            this.EnforceConstraints = true;
            this.SchemaSerializationMode = global::System.Data.SchemaSerializationMode.IncludeSchema;
            this.tableschemaColumns = new schemaColumnsDataTable();
            this.Tables.Add(this.tableschemaColumns);
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private bool ShouldSerializeschemaColumns() {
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
            schemaColumnsDataSet ds = new schemaColumnsDataSet();
            global::System.Xml.Schema.XmlSchemaComplexType type = new global::System.Xml.Schema.XmlSchemaComplexType();
            global::System.Xml.Schema.XmlSchemaSequence sequence = new global::System.Xml.Schema.XmlSchemaSequence();
            xs.Add(ds.GetSchemaSerializable());
            global::System.Xml.Schema.XmlSchemaAny any = new global::System.Xml.Schema.XmlSchemaAny();
            any.Namespace = ds.Namespace;
            sequence.Items.Add(any);
            type.Particle = sequence;
            return type;
        }
        
        public delegate void schemaColumnsRowChangeEventHandler(object sender, schemaColumnsRowChangeEvent e);
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        [global::System.Serializable()]
        [global::System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        public class schemaColumnsDataTable : global::System.Data.DataTable, global::System.Collections.IEnumerable {
            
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
            public schemaColumnsDataTable() {
                this.TableName = "schemaColumns";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal schemaColumnsDataTable(global::System.Data.DataTable table) {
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
            protected schemaColumnsDataTable(global::System.Runtime.Serialization.SerializationInfo info, global::System.Runtime.Serialization.StreamingContext context) : 
                    base(info, context) {
                this.InitVars();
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
            public schemaColumnsRow this[int index] {
                get {
                    return ((schemaColumnsRow)(this.Rows[index]));
                }
            }
            
            public event schemaColumnsRowChangeEventHandler schemaColumnsRowChanging;
            
            public event schemaColumnsRowChangeEventHandler schemaColumnsRowChanged;
            
            public event schemaColumnsRowChangeEventHandler schemaColumnsRowDeleting;
            
            public event schemaColumnsRowChangeEventHandler schemaColumnsRowDeleted;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void AddschemaColumnsRow(schemaColumnsRow row) {
                this.Rows.Add(row);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public schemaColumnsRow AddschemaColumnsRow(string ObjectOwner, string ObjectName, string Name, string ObjectType, bool Key, string Datatype, int Length, int Precision, int Scale, bool Allow_Nulls, string Default_Value, bool Default_Object, string Default_Owner, string Rule, string Rule_Owner, bool Identity, int Identity_Seed, int Identity_Increment, bool Is_RowGUID, string Formula, string Collation, string Description, int Order, int RecCount, int UniqueCount, short UniquePercentage, bool IsClusteredIndexCandidate, int EmptyNotNULLStringCount) {
                schemaColumnsRow rowschemaColumnsRow = ((schemaColumnsRow)(this.NewRow()));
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
                rowschemaColumnsRow.ItemArray = columnValuesArray;
                this.Rows.Add(rowschemaColumnsRow);
                return rowschemaColumnsRow;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public virtual global::System.Collections.IEnumerator GetEnumerator() {
                return this.Rows.GetEnumerator();
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public override global::System.Data.DataTable Clone() {
                schemaColumnsDataTable cln = ((schemaColumnsDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override global::System.Data.DataTable CreateInstance() {
                return new schemaColumnsDataTable();
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal void InitVars() {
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
                this.columnObjectOwner = new global::System.Data.DataColumn("ObjectOwner", typeof(string), null, global::System.Data.MappingType.Element);
                this.columnObjectOwner.ExtendedProperties.Add("typedName", "ObjectOwner");
                base.Columns.Add(this.columnObjectOwner);
                this.columnObjectName = new global::System.Data.DataColumn("ObjectName", typeof(string), null, global::System.Data.MappingType.Element);
                this.columnObjectName.ExtendedProperties.Add("typedName", "ObjectName");
                base.Columns.Add(this.columnObjectName);
                this.columnName = new global::System.Data.DataColumn("Name", typeof(string), null, global::System.Data.MappingType.Element);
                this.columnName.ExtendedProperties.Add("typedName", "Name");
                base.Columns.Add(this.columnName);
                this.columnObjectType = new global::System.Data.DataColumn("ObjectType", typeof(string), null, global::System.Data.MappingType.Element);
                this.columnObjectType.ExtendedProperties.Add("typedName", "ObjectType");
                base.Columns.Add(this.columnObjectType);
                this.columnKey = new global::System.Data.DataColumn("Key", typeof(bool), null, global::System.Data.MappingType.Element);
                this.columnKey.ExtendedProperties.Add("typedName", "Key");
                base.Columns.Add(this.columnKey);
                this.columnDatatype = new global::System.Data.DataColumn("Datatype", typeof(string), null, global::System.Data.MappingType.Element);
                this.columnDatatype.ExtendedProperties.Add("typedName", "Datatype");
                base.Columns.Add(this.columnDatatype);
                this.columnLength = new global::System.Data.DataColumn("Length", typeof(int), null, global::System.Data.MappingType.Element);
                this.columnLength.ExtendedProperties.Add("typedName", "Length");
                base.Columns.Add(this.columnLength);
                this.columnPrecision = new global::System.Data.DataColumn("Precision", typeof(int), null, global::System.Data.MappingType.Element);
                this.columnPrecision.ExtendedProperties.Add("typedName", "Precision");
                base.Columns.Add(this.columnPrecision);
                this.columnScale = new global::System.Data.DataColumn("Scale", typeof(int), null, global::System.Data.MappingType.Element);
                this.columnScale.ExtendedProperties.Add("typedName", "Scale");
                base.Columns.Add(this.columnScale);
                this.columnAllow_Nulls = new global::System.Data.DataColumn("Allow_Nulls", typeof(bool), null, global::System.Data.MappingType.Element);
                this.columnAllow_Nulls.ExtendedProperties.Add("typedName", "Allow_Nulls");
                base.Columns.Add(this.columnAllow_Nulls);
                this.columnDefault_Value = new global::System.Data.DataColumn("Default_Value", typeof(string), null, global::System.Data.MappingType.Element);
                this.columnDefault_Value.ExtendedProperties.Add("typedName", "Default_Value");
                base.Columns.Add(this.columnDefault_Value);
                this.columnDefault_Object = new global::System.Data.DataColumn("Default_Object", typeof(bool), null, global::System.Data.MappingType.Element);
                this.columnDefault_Object.ExtendedProperties.Add("typedName", "Default_Object");
                base.Columns.Add(this.columnDefault_Object);
                this.columnDefault_Owner = new global::System.Data.DataColumn("Default_Owner", typeof(string), null, global::System.Data.MappingType.Element);
                this.columnDefault_Owner.ExtendedProperties.Add("typedName", "Default_Owner");
                base.Columns.Add(this.columnDefault_Owner);
                this.columnRule = new global::System.Data.DataColumn("Rule", typeof(string), null, global::System.Data.MappingType.Element);
                this.columnRule.ExtendedProperties.Add("typedName", "Rule");
                base.Columns.Add(this.columnRule);
                this.columnRule_Owner = new global::System.Data.DataColumn("Rule_Owner", typeof(string), null, global::System.Data.MappingType.Element);
                this.columnRule_Owner.ExtendedProperties.Add("typedName", "Rule_Owner");
                base.Columns.Add(this.columnRule_Owner);
                this.columnIdentity = new global::System.Data.DataColumn("Identity", typeof(bool), null, global::System.Data.MappingType.Element);
                this.columnIdentity.ExtendedProperties.Add("typedName", "Identity");
                base.Columns.Add(this.columnIdentity);
                this.columnIdentity_Seed = new global::System.Data.DataColumn("Identity_Seed", typeof(int), null, global::System.Data.MappingType.Element);
                this.columnIdentity_Seed.ExtendedProperties.Add("typedName", "Identity_Seed");
                base.Columns.Add(this.columnIdentity_Seed);
                this.columnIdentity_Increment = new global::System.Data.DataColumn("Identity_Increment", typeof(int), null, global::System.Data.MappingType.Element);
                this.columnIdentity_Increment.ExtendedProperties.Add("typedName", "Identity_Increment");
                base.Columns.Add(this.columnIdentity_Increment);
                this.columnIs_RowGUID = new global::System.Data.DataColumn("Is_RowGUID", typeof(bool), null, global::System.Data.MappingType.Element);
                this.columnIs_RowGUID.ExtendedProperties.Add("typedName", "Is_RowGUID");
                base.Columns.Add(this.columnIs_RowGUID);
                this.columnFormula = new global::System.Data.DataColumn("Formula", typeof(string), null, global::System.Data.MappingType.Element);
                this.columnFormula.ExtendedProperties.Add("typedName", "Formula");
                base.Columns.Add(this.columnFormula);
                this.columnCollation = new global::System.Data.DataColumn("Collation", typeof(string), null, global::System.Data.MappingType.Element);
                this.columnCollation.ExtendedProperties.Add("typedName", "Collation");
                base.Columns.Add(this.columnCollation);
                this.columnDescription = new global::System.Data.DataColumn("Description", typeof(string), null, global::System.Data.MappingType.Element);
                this.columnDescription.ExtendedProperties.Add("typedName", "Description");
                base.Columns.Add(this.columnDescription);
                this.columnOrder = new global::System.Data.DataColumn("Order", typeof(int), null, global::System.Data.MappingType.Element);
                this.columnOrder.ExtendedProperties.Add("typedName", "Order");
                base.Columns.Add(this.columnOrder);
                this.columnRecCount = new global::System.Data.DataColumn("RecCount", typeof(int), null, global::System.Data.MappingType.Element);
                this.columnRecCount.ExtendedProperties.Add("typedName", "RecCount");
                base.Columns.Add(this.columnRecCount);
                this.columnUniqueCount = new global::System.Data.DataColumn("UniqueCount", typeof(int), null, global::System.Data.MappingType.Element);
                this.columnUniqueCount.ExtendedProperties.Add("typedName", "UniqueCount");
                base.Columns.Add(this.columnUniqueCount);
                this.columnUniquePercentage = new global::System.Data.DataColumn("UniquePercentage", typeof(short), null, global::System.Data.MappingType.Element);
                this.columnUniquePercentage.ExtendedProperties.Add("typedName", "UniquePercentage");
                base.Columns.Add(this.columnUniquePercentage);
                this.columnIsClusteredIndexCandidate = new global::System.Data.DataColumn("IsClusteredIndexCandidate", typeof(bool), null, global::System.Data.MappingType.Element);
                this.columnIsClusteredIndexCandidate.ExtendedProperties.Add("typedName", "IsClusteredIndexCandidate");
                base.Columns.Add(this.columnIsClusteredIndexCandidate);
                this.columnEmptyNotNULLStringCount = new global::System.Data.DataColumn("EmptyNotNULLStringCount", typeof(int), null, global::System.Data.MappingType.Element);
                this.columnEmptyNotNULLStringCount.ExtendedProperties.Add("typedName", "EmptyNotNULLStringCount");
                base.Columns.Add(this.columnEmptyNotNULLStringCount);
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
                this.columnOrder.DefaultValue = ((int)(1));
                this.columnRecCount.Caption = "Rec Count";
                this.columnRecCount.DefaultValue = ((int)(0));
                this.columnUniqueCount.Caption = "Unique Count";
                this.columnUniqueCount.DefaultValue = ((int)(0));
                this.columnUniquePercentage.Caption = "Unique Percentage";
                this.columnIsClusteredIndexCandidate.AllowDBNull = false;
                this.columnIsClusteredIndexCandidate.Caption = "Is Clustered Index Candidate";
                this.columnEmptyNotNULLStringCount.Caption = "Empty Not NULLString Count";
                this.columnEmptyNotNULLStringCount.DefaultValue = ((int)(0));
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public schemaColumnsRow NewschemaColumnsRow() {
                return ((schemaColumnsRow)(this.NewRow()));
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new schemaColumnsRow(builder);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override global::System.Type GetRowType() {
                return typeof(schemaColumnsRow);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override void OnRowChanged(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowChanged(e);
                if ((this.schemaColumnsRowChanged != null)) {
                    this.schemaColumnsRowChanged(this, new schemaColumnsRowChangeEvent(((schemaColumnsRow)(e.Row)), e.Action));
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override void OnRowChanging(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowChanging(e);
                if ((this.schemaColumnsRowChanging != null)) {
                    this.schemaColumnsRowChanging(this, new schemaColumnsRowChangeEvent(((schemaColumnsRow)(e.Row)), e.Action));
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override void OnRowDeleted(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowDeleted(e);
                if ((this.schemaColumnsRowDeleted != null)) {
                    this.schemaColumnsRowDeleted(this, new schemaColumnsRowChangeEvent(((schemaColumnsRow)(e.Row)), e.Action));
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override void OnRowDeleting(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowDeleting(e);
                if ((this.schemaColumnsRowDeleting != null)) {
                    this.schemaColumnsRowDeleting(this, new schemaColumnsRowChangeEvent(((schemaColumnsRow)(e.Row)), e.Action));
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void RemoveschemaColumnsRow(schemaColumnsRow row) {
                this.Rows.Remove(row);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public static global::System.Xml.Schema.XmlSchemaComplexType GetTypedTableSchema(global::System.Xml.Schema.XmlSchemaSet xs) {
                global::System.Xml.Schema.XmlSchemaComplexType type = new global::System.Xml.Schema.XmlSchemaComplexType();
                global::System.Xml.Schema.XmlSchemaSequence sequence = new global::System.Xml.Schema.XmlSchemaSequence();
                schemaColumnsDataSet ds = new schemaColumnsDataSet();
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
                attribute2.FixedValue = "schemaColumnsDataTable";
                type.Attributes.Add(attribute2);
                type.Particle = sequence;
                return type;
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        public class schemaColumnsRow : global::System.Data.DataRow {
            
            private schemaColumnsDataTable tableschemaColumns;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal schemaColumnsRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
                this.tableschemaColumns = ((schemaColumnsDataTable)(this.Table));
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string ObjectOwner {
                get {
                    try {
                        return ((string)(this[this.tableschemaColumns.ObjectOwnerColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'ObjectOwner\' in table \'schemaColumns\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableschemaColumns.ObjectOwnerColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string ObjectName {
                get {
                    try {
                        return ((string)(this[this.tableschemaColumns.ObjectNameColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'ObjectName\' in table \'schemaColumns\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableschemaColumns.ObjectNameColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string Name {
                get {
                    try {
                        return ((string)(this[this.tableschemaColumns.NameColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'Name\' in table \'schemaColumns\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableschemaColumns.NameColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string ObjectType {
                get {
                    try {
                        return ((string)(this[this.tableschemaColumns.ObjectTypeColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'ObjectType\' in table \'schemaColumns\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableschemaColumns.ObjectTypeColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Key {
                get {
                    return ((bool)(this[this.tableschemaColumns.KeyColumn]));
                }
                set {
                    this[this.tableschemaColumns.KeyColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string Datatype {
                get {
                    try {
                        return ((string)(this[this.tableschemaColumns.DatatypeColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'Datatype\' in table \'schemaColumns\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableschemaColumns.DatatypeColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int Length {
                get {
                    try {
                        return ((int)(this[this.tableschemaColumns.LengthColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'Length\' in table \'schemaColumns\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableschemaColumns.LengthColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int Precision {
                get {
                    try {
                        return ((int)(this[this.tableschemaColumns.PrecisionColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'Precision\' in table \'schemaColumns\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableschemaColumns.PrecisionColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int Scale {
                get {
                    try {
                        return ((int)(this[this.tableschemaColumns.ScaleColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'Scale\' in table \'schemaColumns\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableschemaColumns.ScaleColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Allow_Nulls {
                get {
                    return ((bool)(this[this.tableschemaColumns.Allow_NullsColumn]));
                }
                set {
                    this[this.tableschemaColumns.Allow_NullsColumn] = value;
                }
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string Default_Value {
                get {
                    try {
                        return ((string)(this[this.tableschemaColumns.Default_ValueColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'Default_Value\' in table \'schemaColumns\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableschemaColumns.Default_ValueColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Default_Object {
                get {
                    return ((bool)(this[this.tableschemaColumns.Default_ObjectColumn]));
                }
                set {
                    this[this.tableschemaColumns.Default_ObjectColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string Default_Owner {
                get {
                    try {
                        return ((string)(this[this.tableschemaColumns.Default_OwnerColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'Default_Owner\' in table \'schemaColumns\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableschemaColumns.Default_OwnerColumn] = value;
                }
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string Rule {
                get {
                    try {
                        return ((string)(this[this.tableschemaColumns.RuleColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'Rule\' in table \'schemaColumns\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableschemaColumns.RuleColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string Rule_Owner {
                get {
                    try {
                        return ((string)(this[this.tableschemaColumns.Rule_OwnerColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'Rule_Owner\' in table \'schemaColumns\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableschemaColumns.Rule_OwnerColumn] = value;
                }
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Identity {
                get {
                    return ((bool)(this[this.tableschemaColumns.IdentityColumn]));
                }
                set {
                    this[this.tableschemaColumns.IdentityColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int Identity_Seed {
                get {
                    try {
                        return ((int)(this[this.tableschemaColumns.Identity_SeedColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'Identity_Seed\' in table \'schemaColumns\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableschemaColumns.Identity_SeedColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int Identity_Increment {
                get {
                    try {
                        return ((int)(this[this.tableschemaColumns.Identity_IncrementColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'Identity_Increment\' in table \'schemaColumns\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableschemaColumns.Identity_IncrementColumn] = value;
                }
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Is_RowGUID {
                get {
                    return ((bool)(this[this.tableschemaColumns.Is_RowGUIDColumn]));
                }
                set {
                    this[this.tableschemaColumns.Is_RowGUIDColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string Formula {
                get {
                    try {
                        return ((string)(this[this.tableschemaColumns.FormulaColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'Formula\' in table \'schemaColumns\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableschemaColumns.FormulaColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string Collation {
                get {
                    try {
                        return ((string)(this[this.tableschemaColumns.CollationColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'Collation\' in table \'schemaColumns\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableschemaColumns.CollationColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string Description {
                get {
                    try {
                        return ((string)(this[this.tableschemaColumns.DescriptionColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'Description\' in table \'schemaColumns\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableschemaColumns.DescriptionColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int Order {
                get {
                    try {
                        return ((int)(this[this.tableschemaColumns.OrderColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'Order\' in table \'schemaColumns\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableschemaColumns.OrderColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int RecCount {
                get {
                    try {
                        return ((int)(this[this.tableschemaColumns.RecCountColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'RecCount\' in table \'schemaColumns\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableschemaColumns.RecCountColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int UniqueCount {
                get {
                    try {
                        return ((int)(this[this.tableschemaColumns.UniqueCountColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'UniqueCount\' in table \'schemaColumns\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableschemaColumns.UniqueCountColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public short UniquePercentage {
                get {
                    try {
                        return ((short)(this[this.tableschemaColumns.UniquePercentageColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'UniquePercentage\' in table \'schemaColumns\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableschemaColumns.UniquePercentageColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsClusteredIndexCandidate {
                get {
                    return ((bool)(this[this.tableschemaColumns.IsClusteredIndexCandidateColumn]));
                }
                set {
                    this[this.tableschemaColumns.IsClusteredIndexCandidateColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int EmptyNotNULLStringCount {
                get {
                    try {
                        return ((int)(this[this.tableschemaColumns.EmptyNotNULLStringCountColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'EmptyNotNULLStringCount\' in table \'schemaColumns\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableschemaColumns.EmptyNotNULLStringCountColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsObjectOwnerNull() {
                return this.IsNull(this.tableschemaColumns.ObjectOwnerColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetObjectOwnerNull() {
                this[this.tableschemaColumns.ObjectOwnerColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsObjectNameNull() {
                return this.IsNull(this.tableschemaColumns.ObjectNameColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetObjectNameNull() {
                this[this.tableschemaColumns.ObjectNameColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsNameNull() {
                return this.IsNull(this.tableschemaColumns.NameColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetNameNull() {
                this[this.tableschemaColumns.NameColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsObjectTypeNull() {
                return this.IsNull(this.tableschemaColumns.ObjectTypeColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetObjectTypeNull() {
                this[this.tableschemaColumns.ObjectTypeColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsDatatypeNull() {
                return this.IsNull(this.tableschemaColumns.DatatypeColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetDatatypeNull() {
                this[this.tableschemaColumns.DatatypeColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsLengthNull() {
                return this.IsNull(this.tableschemaColumns.LengthColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetLengthNull() {
                this[this.tableschemaColumns.LengthColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsPrecisionNull() {
                return this.IsNull(this.tableschemaColumns.PrecisionColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetPrecisionNull() {
                this[this.tableschemaColumns.PrecisionColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsScaleNull() {
                return this.IsNull(this.tableschemaColumns.ScaleColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetScaleNull() {
                this[this.tableschemaColumns.ScaleColumn] = global::System.Convert.DBNull;
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsDefault_ValueNull() {
                return this.IsNull(this.tableschemaColumns.Default_ValueColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetDefault_ValueNull() {
                this[this.tableschemaColumns.Default_ValueColumn] = global::System.Convert.DBNull;
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsDefault_OwnerNull() {
                return this.IsNull(this.tableschemaColumns.Default_OwnerColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetDefault_OwnerNull() {
                this[this.tableschemaColumns.Default_OwnerColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsRuleNull() {
                return this.IsNull(this.tableschemaColumns.RuleColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetRuleNull() {
                this[this.tableschemaColumns.RuleColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsRule_OwnerNull() {
                return this.IsNull(this.tableschemaColumns.Rule_OwnerColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetRule_OwnerNull() {
                this[this.tableschemaColumns.Rule_OwnerColumn] = global::System.Convert.DBNull;
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsIdentity_SeedNull() {
                return this.IsNull(this.tableschemaColumns.Identity_SeedColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetIdentity_SeedNull() {
                this[this.tableschemaColumns.Identity_SeedColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsIdentity_IncrementNull() {
                return this.IsNull(this.tableschemaColumns.Identity_IncrementColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetIdentity_IncrementNull() {
                this[this.tableschemaColumns.Identity_IncrementColumn] = global::System.Convert.DBNull;
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsFormulaNull() {
                return this.IsNull(this.tableschemaColumns.FormulaColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetFormulaNull() {
                this[this.tableschemaColumns.FormulaColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsCollationNull() {
                return this.IsNull(this.tableschemaColumns.CollationColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetCollationNull() {
                this[this.tableschemaColumns.CollationColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsDescriptionNull() {
                return this.IsNull(this.tableschemaColumns.DescriptionColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetDescriptionNull() {
                this[this.tableschemaColumns.DescriptionColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsOrderNull() {
                return this.IsNull(this.tableschemaColumns.OrderColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetOrderNull() {
                this[this.tableschemaColumns.OrderColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsRecCountNull() {
                return this.IsNull(this.tableschemaColumns.RecCountColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetRecCountNull() {
                this[this.tableschemaColumns.RecCountColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsUniqueCountNull() {
                return this.IsNull(this.tableschemaColumns.UniqueCountColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetUniqueCountNull() {
                this[this.tableschemaColumns.UniqueCountColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsUniquePercentageNull() {
                return this.IsNull(this.tableschemaColumns.UniquePercentageColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetUniquePercentageNull() {
                this[this.tableschemaColumns.UniquePercentageColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsEmptyNotNULLStringCountNull() {
                return this.IsNull(this.tableschemaColumns.EmptyNotNULLStringCountColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetEmptyNotNULLStringCountNull() {
                this[this.tableschemaColumns.EmptyNotNULLStringCountColumn] = global::System.Convert.DBNull;
            }
        }
        
        /// <summary>
        ///Row event argument class
        ///</summary>
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        public class schemaColumnsRowChangeEvent : global::System.EventArgs {
            
            private schemaColumnsRow eventRow;

            private global::System.Data.DataRowAction eventAction;

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public schemaColumnsRowChangeEvent(schemaColumnsRow row, global::System.Data.DataRowAction action) {
                this.eventRow = row;
                this.eventAction = action;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public schemaColumnsRow Row {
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

// Stand-in for System.Data.OleDb's data adapter, command builder and data reader over the SQLite data file. The
// reader gives Jet's types: whole numbers are Long (Int32), as Jet has no larger integer.
namespace System.Data.OleDb
{
    using System.Collections;
    using System.Data.Common;
    using Mono.Data.Sqlite;

    public delegate void OleDbRowUpdatingEventHandler(object sender, OleDbRowUpdatingEventArgs e);

    public sealed class OleDbRowUpdatingEventArgs : RowUpdatingEventArgs
    {
        public OleDbRowUpdatingEventArgs(DataRow dataRow, IDbCommand command, StatementType statementType, DataTableMapping tableMapping)
            : base(dataRow, command, statementType, tableMapping) { }

        public new OleDbCommand Command
        {
            get { return (OleDbCommand)base.Command; }
            set { base.Command = value; }
        }
    }

    public sealed class OleDbDataAdapter : DbDataAdapter, IDbDataAdapter
    {
        public OleDbDataAdapter() { }

        public OleDbDataAdapter(OleDbCommand selectCommand) { SelectCommand = selectCommand; }

        public OleDbDataAdapter(string selectCommandText, OleDbConnection selectConnection)
        {
            SelectCommand = new OleDbCommand(selectCommandText, selectConnection);
        }

        public OleDbDataAdapter(string selectCommandText, string selectConnectionString)
            : this(selectCommandText, new OleDbConnection(selectConnectionString)) { }

        /// <summary>
        /// Only this event is declared in this stub; the real adapter also raises RowUpdated after
        /// each row is sent.
        /// </summary>
        public event OleDbRowUpdatingEventHandler RowUpdating;

        public new OleDbCommand SelectCommand { get; set; }

        public new OleDbCommand InsertCommand { get; set; }

        public new OleDbCommand UpdateCommand { get; set; }

        public new OleDbCommand DeleteCommand { get; set; }

        IDbCommand IDbDataAdapter.SelectCommand { get { return SelectCommand; } set { SelectCommand = (OleDbCommand)value; } }

        IDbCommand IDbDataAdapter.InsertCommand { get { return InsertCommand; } set { InsertCommand = (OleDbCommand)value; } }

        IDbCommand IDbDataAdapter.UpdateCommand { get { return UpdateCommand; } set { UpdateCommand = (OleDbCommand)value; } }

        IDbCommand IDbDataAdapter.DeleteCommand { get { return DeleteCommand; } set { DeleteCommand = (OleDbCommand)value; } }

        protected override RowUpdatingEventArgs CreateRowUpdatingEvent(DataRow dataRow, IDbCommand command, StatementType statementType, DataTableMapping tableMapping)
        {
            return new OleDbRowUpdatingEventArgs(dataRow, command, statementType, tableMapping);
        }

        protected override void OnRowUpdating(RowUpdatingEventArgs value)
        {
            if (RowUpdating != null) RowUpdating(this, (OleDbRowUpdatingEventArgs)value);
        }
    }

    public sealed class OleDbCommandBuilder : DbCommandBuilder
    {
        public OleDbCommandBuilder()
        {
            QuotePrefix = "[";
            QuoteSuffix = "]";
        }

        public OleDbCommandBuilder(OleDbDataAdapter adapter) : this() { DataAdapter = adapter; }

        public new OleDbDataAdapter DataAdapter
        {
            get { return (OleDbDataAdapter)base.DataAdapter; }
            set { base.DataAdapter = value; }
        }

        public new OleDbCommand GetInsertCommand() { return (OleDbCommand)base.GetInsertCommand(); }

        public new OleDbCommand GetUpdateCommand() { return (OleDbCommand)base.GetUpdateCommand(); }

        public new OleDbCommand GetDeleteCommand() { return (OleDbCommand)base.GetDeleteCommand(); }

        /// <summary>
        /// Empty in this stub, so generated parameters keep their defaults; the real builder sets
        /// OleDbType, precision and scale from the column's schema row.
        /// </summary>
        protected override void ApplyParameterInfo(DbParameter parameter, DataRow row, StatementType statementType, bool whereClause) { }

        protected override string GetParameterName(int parameterOrdinal) { return "p" + parameterOrdinal; }

        protected override string GetParameterName(string parameterName) { return "@" + parameterName; }

        protected override string GetParameterPlaceholder(int parameterOrdinal) { return "?"; }

        protected override void SetRowUpdatingHandler(DbDataAdapter adapter)
        {
            if (adapter == base.DataAdapter) ((OleDbDataAdapter)adapter).RowUpdating -= OnRowUpdating;
            else ((OleDbDataAdapter)adapter).RowUpdating += OnRowUpdating;
        }

        private void OnRowUpdating(object sender, OleDbRowUpdatingEventArgs e) { RowUpdatingHandler(e); }
    }

    public sealed class OleDbDataReader : DbDataReader
    {
        private readonly SqliteDataReader reader;
        private readonly SqliteCommand command;
        private readonly OleDbConnection closeConnection;

        internal OleDbDataReader(SqliteDataReader reader, SqliteCommand command, OleDbConnection closeConnection)
        {
            this.reader = reader;
            this.command = command;
            this.closeConnection = closeConnection;
        }

        public override int Depth { get { return 0; } }

        public override int FieldCount { get { return reader.FieldCount; } }

        public override bool HasRows { get { return reader.HasRows; } }

        public override bool IsClosed { get { return reader.IsClosed; } }

        public override int RecordsAffected { get { return reader.RecordsAffected; } }

        public override object this[int ordinal] { get { return GetValue(ordinal); } }

        public override object this[string name] { get { return GetValue(GetOrdinal(name)); } }

        public override void Close()
        {
            if (reader.IsClosed) return;
            reader.Close();
            command.Dispose();
            if (closeConnection != null) closeConnection.Close();
        }

        public override bool Read()
        {
            try { return reader.Read(); }
            catch (SqliteException e) { throw OleDbCommand.Wrap(e); }
        }

        public override bool NextResult() { return reader.NextResult(); }

        public override string GetName(int ordinal) { return reader.GetName(ordinal); }

        public override int GetOrdinal(string name) { return reader.GetOrdinal(name); }

        public override string GetDataTypeName(int ordinal) { return reader.GetDataTypeName(ordinal); }

        public override Type GetFieldType(int ordinal)
        {
            Type type = reader.GetFieldType(ordinal);
            return type == typeof(long) ? typeof(int) : type;
        }

        public override object GetValue(int ordinal)
        {
            object value = reader.GetValue(ordinal);
            // A stored integer outside the Int32 range throws OverflowException in this stub, a
            // case a real Jet Long column cannot hold and so never gives.
            return value is long ? (object)checked((int)(long)value) : value;
        }

        public override int GetValues(object[] values)
        {
            int count = Math.Min(values.Length, FieldCount);
            for (int i = 0; i < count; i++) values[i] = GetValue(i);
            return count;
        }

        public override bool IsDBNull(int ordinal) { return reader.IsDBNull(ordinal); }

        public override bool GetBoolean(int ordinal) { return Convert.ToBoolean(GetValue(ordinal)); }

        public override byte GetByte(int ordinal) { return Convert.ToByte(GetValue(ordinal)); }

        public override long GetBytes(int ordinal, long dataOffset, byte[] buffer, int bufferOffset, int length)
        {
            return reader.GetBytes(ordinal, dataOffset, buffer, bufferOffset, length);
        }

        public override char GetChar(int ordinal) { return Convert.ToChar(GetValue(ordinal)); }

        public override long GetChars(int ordinal, long dataOffset, char[] buffer, int bufferOffset, int length)
        {
            return reader.GetChars(ordinal, dataOffset, buffer, bufferOffset, length);
        }

        public override DateTime GetDateTime(int ordinal) { return Convert.ToDateTime(GetValue(ordinal)); }

        public override decimal GetDecimal(int ordinal) { return Convert.ToDecimal(GetValue(ordinal)); }

        public override double GetDouble(int ordinal) { return Convert.ToDouble(GetValue(ordinal)); }

        public override float GetFloat(int ordinal) { return Convert.ToSingle(GetValue(ordinal)); }

        public override Guid GetGuid(int ordinal) { return reader.GetGuid(ordinal); }

        public override short GetInt16(int ordinal) { return Convert.ToInt16(GetValue(ordinal)); }

        public override int GetInt32(int ordinal) { return Convert.ToInt32(GetValue(ordinal)); }

        public override long GetInt64(int ordinal) { return Convert.ToInt64(GetValue(ordinal)); }

        public override string GetString(int ordinal) { return (string)GetValue(ordinal); }

        public override IEnumerator GetEnumerator() { return new DbEnumerator(this); }

        // SQLite's description of the columns, with Jet's types and without SQLite's catalog name "main".
        public override DataTable GetSchemaTable()
        {
            DataTable schema = reader.GetSchemaTable();
            foreach (DataColumn column in schema.Columns) column.ReadOnly = false;
            foreach (DataRow row in schema.Rows)
            {
                if (row["DataType"] as Type == typeof(long)) row["DataType"] = typeof(int);
                row["BaseCatalogName"] = DBNull.Value;
            }
            schema.AcceptChanges();
            return schema;
        }
    }
}

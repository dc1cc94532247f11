// Stand-in for System.Data.OleDb's command and parameters: runs the command's Jet SQL, or the saved query that a
// StoredProcedure command names, on SQLite, binding the parameters by position as Jet does.
namespace System.Data.OleDb
{
    using System.Collections;
    using System.Collections.Generic;
    using System.Data.Common;
    using Mono.Data.Sqlite;

    public sealed class OleDbCommand : DbCommand
    {
        private readonly OleDbParameterCollection parameters = new OleDbParameterCollection();

        public OleDbCommand() { }

        public OleDbCommand(string commandText, OleDbConnection connection)
        {
            CommandText = commandText;
            Connection = connection;
        }

        public override string CommandText { get; set; }

        public override int CommandTimeout { get; set; } = 30;

        public override CommandType CommandType { get; set; } = CommandType.Text;

        public new OleDbConnection Connection { get; set; }

        protected override DbConnection DbConnection
        {
            get { return Connection; }
            set { Connection = (OleDbConnection)value; }
        }

        public new OleDbParameterCollection Parameters { get { return parameters; } }

        protected override DbParameterCollection DbParameterCollection { get { return parameters; } }

        public new OleDbTransaction Transaction { get; set; }

        protected override DbTransaction DbTransaction
        {
            get { return Transaction; }
            set { Transaction = (OleDbTransaction)value; }
        }

        public override bool DesignTimeVisible { get; set; }

        public override UpdateRowSource UpdatedRowSource { get; set; } = UpdateRowSource.Both;

        /// <summary>
        /// Does nothing in this stub, whereas the real class asks the provider to stop a running
        /// command.
        /// </summary>
        public override void Cancel() { }

        /// <summary>
        /// Does nothing in this stub; the real class prepares the command on the provider and
        /// throws InvalidOperationException when the connection is not open.
        /// </summary>
        public override void Prepare() { }

        protected override DbParameter CreateDbParameter() { return new OleDbParameter(); }

        public override int ExecuteNonQuery()
        {
            using (SqliteCommand command = Build())
            {
                try { return command.ExecuteNonQuery(); }
                catch (SqliteException e) { throw Wrap(e); }
            }
        }

        public override object ExecuteScalar()
        {
            using (OleDbDataReader reader = ExecuteReader())
                return reader.Read() ? reader.GetValue(0) : null;
        }

        public new OleDbDataReader ExecuteReader() { return ExecuteReader(CommandBehavior.Default); }

        public new OleDbDataReader ExecuteReader(CommandBehavior behavior)
        {
            SqliteCommand command = Build();
            try
            {
                SqliteDataReader reader = command.ExecuteReader(behavior & ~CommandBehavior.CloseConnection);
                return new OleDbDataReader(reader, command, (behavior & CommandBehavior.CloseConnection) != 0 ? Connection : null);
            }
            catch (SqliteException e)
            {
                command.Dispose();
                throw Wrap(e);
            }
        }

        protected override DbDataReader ExecuteDbDataReader(CommandBehavior behavior) { return ExecuteReader(behavior); }

        internal static OleDbException Wrap(SqliteException e)
        {
            return new OleDbException(e.Message, e);
        }

        // The SQLite command for this command: its translated text, or the saved query it names (a parameterised
        // one from StandInProcedures, else a view or table of that name), with @p1..@pN bound by position.
        private SqliteCommand Build()
        {
            if (Connection == null || Connection.Inner == null)
                throw new InvalidOperationException("The command has no open connection.");
            SqliteCommand command = Connection.Inner.CreateCommand();
            command.CommandTimeout = CommandTimeout;
            if (Transaction != null) command.Transaction = Transaction.Inner;
            int count;
            try
            {
                if (CommandType == CommandType.StoredProcedure)
                {
                    command.CommandText = "SELECT count(*) FROM sqlite_master WHERE name = 'StandInProcedures'";
                    string body = null;
                    count = 0;
                    if (Convert.ToInt64(command.ExecuteScalar()) > 0)
                    {
                        command.CommandText = "SELECT ParameterCount, Body FROM StandInProcedures WHERE Name = @name";
                        command.Parameters.Add(new SqliteParameter("@name", CommandText));
                        using (SqliteDataReader reader = command.ExecuteReader())
                            if (reader.Read())
                            {
                                count = Convert.ToInt32(reader.GetValue(0));
                                body = reader.GetString(1);
                            }
                        command.Parameters.Clear();
                    }
                    command.CommandText = body ?? "SELECT * FROM " + JetSql.Quote(CommandText);
                }
                else
                {
                    var names = new List<string>();
                    command.CommandText = JetSql.Translate(CommandText, names, command);
                    count = names.Count;
                }
            }
            catch (SqliteException e)
            {
                command.Dispose();
                throw Wrap(e);
            }
            if (count > parameters.Count)
            {
                command.Dispose();
                throw new OleDbException("The command has fewer parameters than its query needs.", null);
            }
            for (int i = 0; i < count; i++)
                command.Parameters.Add(new SqliteParameter("@p" + (i + 1), parameters[i].BindValue));
            return command;
        }
    }

    public sealed class OleDbParameter : DbParameter
    {
        private string name = "";
        private string sourceColumn = "";

        public OleDbParameter() { }

        public OleDbParameter(string name, object value)
        {
            ParameterName = name;
            Value = value;
        }

        public OleDbParameter(string name, OleDbType dataType)
        {
            ParameterName = name;
            OleDbType = dataType;
        }

        public OleDbParameter(string name, OleDbType dataType, int size) : this(name, dataType) { Size = size; }

        public OleDbParameter(string name, OleDbType dataType, int size, string sourceColumn) : this(name, dataType, size)
        {
            SourceColumn = sourceColumn;
        }

        /// <summary>
        /// OleDbType and DbType are kept apart in this stub, so setting one leaves the other as it
        /// was; in the real class they track each other and follow the type of Value until one of
        /// them is set.
        /// </summary>
        public OleDbType OleDbType { get; set; } = OleDbType.VarWChar;

        public override DbType DbType { get; set; } = DbType.String;

        public override ParameterDirection Direction { get; set; } = ParameterDirection.Input;

        public override bool IsNullable { get; set; }

        public override string ParameterName
        {
            get { return name; }
            set { name = value ?? ""; }
        }

        public override int Size { get; set; }

        public override string SourceColumn
        {
            get { return sourceColumn; }
            set { sourceColumn = value ?? ""; }
        }

        public override bool SourceColumnNullMapping { get; set; }

        public override DataRowVersion SourceVersion { get; set; } = DataRowVersion.Current;

        public override object Value { get; set; }

        public override void ResetDbType() { DbType = DbType.String; }

        // The value as SQLite stores it: Jet's Yes/No as 1 or 0, no value as Null.
        internal object BindValue
        {
            get
            {
                if (Value == null) return DBNull.Value;
                if (Value is bool) return (bool)Value ? 1L : 0L;
                if (Value is Enum) return Convert.ToInt64(Value);
                if (Value is char) return Value.ToString();
                return Value;
            }
        }
    }

    public sealed class OleDbParameterCollection : DbParameterCollection
    {
        private readonly List<OleDbParameter> items = new List<OleDbParameter>();

        public new OleDbParameter this[int index]
        {
            get { return items[index]; }
            set { items[index] = value; }
        }

        /// <summary>
        /// Takes null, or a parameter already held by another collection, without a check; the real
        /// collection throws ArgumentNullException or ArgumentException.
        /// </summary>
        public OleDbParameter Add(OleDbParameter value)
        {
            items.Add(value);
            return value;
        }

        public OleDbParameter AddWithValue(string parameterName, object value) { return Add(new OleDbParameter(parameterName, value)); }
        public OleDbParameter Add(string parameterName, object value) { return AddWithValue(parameterName, value); }

        public override int Add(object value)
        {
            Add((OleDbParameter)value);
            return items.Count - 1;
        }

        public void AddRange(OleDbParameter[] values) { items.AddRange(values); }

        public override void AddRange(Array values)
        {
            foreach (object value in values) Add(value);
        }

        public override int Count { get { return items.Count; } }

        public override object SyncRoot { get { return ((ICollection)items).SyncRoot; } }

        public override void Clear() { items.Clear(); }

        public override bool Contains(object value) { return items.Contains(value as OleDbParameter); }

        public override bool Contains(string value) { return IndexOf(value) >= 0; }

        public override void CopyTo(Array array, int index) { ((ICollection)items).CopyTo(array, index); }

        public override IEnumerator GetEnumerator() { return items.GetEnumerator(); }

        public override int IndexOf(object value) { return items.IndexOf(value as OleDbParameter); }

        public override int IndexOf(string parameterName)
        {
            return items.FindIndex(p => string.Equals(p.ParameterName, parameterName, StringComparison.OrdinalIgnoreCase));
        }

        public override void Insert(int index, object value) { items.Insert(index, (OleDbParameter)value); }

        public override void Remove(object value) { items.Remove(value as OleDbParameter); }

        public override void RemoveAt(int index) { items.RemoveAt(index); }

        /// <summary>
        /// A name that is not present gives IndexOf -1 and so ArgumentOutOfRangeException from the
        /// list, where the real collection throws IndexOutOfRangeException; GetParameter and
        /// SetParameter by name behave the same way here.
        /// </summary>
        public override void RemoveAt(string parameterName) { items.RemoveAt(IndexOf(parameterName)); }

        protected override DbParameter GetParameter(int index) { return items[index]; }

        protected override DbParameter GetParameter(string parameterName) { return items[IndexOf(parameterName)]; }

        protected override void SetParameter(int index, DbParameter value) { items[index] = (OleDbParameter)value; }

        protected override void SetParameter(string parameterName, DbParameter value) { items[IndexOf(parameterName)] = (OleDbParameter)value; }
    }
}

// Stand-in for System.Data.OleDb's connection to a Jet data file (Provider=Microsoft.Jet.OLEDB.4.0;Data Source=...mdb):
// the file named by Data Source is a SQLite database, opened through Mono.Data.Sqlite.
namespace System.Data.OleDb
{
    using System.Data.Common;
    using System.IO;
    using System.Runtime.InteropServices;
    using Mono.Data.Sqlite;

    public sealed class OleDbConnection : DbConnection
    {
        internal SqliteConnection Inner;

        public OleDbConnection() { }

        public OleDbConnection(string connectionString) { ConnectionString = connectionString; }

        public override string ConnectionString { get; set; }

        public override string Database { get { return ""; } }

        public override string DataSource
        {
            get
            {
                var builder = new DbConnectionStringBuilder { ConnectionString = ConnectionString ?? "" };
                object path;
                builder.TryGetValue("Data Source", out path);
                return Path.DirectorySeparatorChar == '/' ? Convert.ToString(path).Replace('\\', '/') : Convert.ToString(path);
            }
        }

        /// <summary>
        /// A fixed string, even while closed; the real property gives the provider's version and
        /// throws InvalidOperationException when the connection is closed.
        /// </summary>
        public override string ServerVersion { get { return "04.00.0000"; } }

        public override ConnectionState State { get { return Inner == null ? ConnectionState.Closed : ConnectionState.Open; } }

        public override void Open()
        {
            if (Inner != null) throw new InvalidOperationException("The connection is already open.");
            if (!File.Exists(DataSource)) throw new OleDbException("The data file " + DataSource + " does not exist.", null);
            JetFunctions.Register();
            var connection = new SqliteConnection("Data Source=" + DataSource);
            connection.Open();
            using (var pragma = new SqliteCommand("PRAGMA synchronous = OFF", connection)) pragma.ExecuteNonQuery();
            Inner = connection;
        }

        public override void Close()
        {
            if (Inner == null) return;
            Inner.Dispose();
            Inner = null;
        }

        public new OleDbTransaction BeginTransaction()
        {
            return (OleDbTransaction)BeginDbTransaction(IsolationLevel.Unspecified);
        }

        protected override DbTransaction BeginDbTransaction(IsolationLevel isolationLevel)
        {
            if (Inner == null) throw new InvalidOperationException("The connection is not open.");
            return new OleDbTransaction(this, Inner.BeginTransaction());
        }

        protected override DbCommand CreateDbCommand()
        {
            return new OleDbCommand(null, this);
        }

        public override void ChangeDatabase(string databaseName)
        {
            throw new NotSupportedException();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing) Close();
            base.Dispose(disposing);
        }
    }

    /// <summary>
    /// Dispose is not overridden, so disposing an uncommitted transaction in this stub leaves the
    /// SQLite transaction open, while the real class rolls it back.
    /// </summary>
    public sealed class OleDbTransaction : DbTransaction
    {
        private readonly OleDbConnection connection;
        internal readonly SqliteTransaction Inner;

        internal OleDbTransaction(OleDbConnection connection, SqliteTransaction inner)
        {
            this.connection = connection;
            Inner = inner;
        }

        protected override DbConnection DbConnection { get { return connection; } }

        public override IsolationLevel IsolationLevel { get { return Inner.IsolationLevel; } }

        public override void Commit() { Inner.Commit(); }

        public override void Rollback() { Inner.Rollback(); }
    }

    /// <summary>
    /// Carries only a message and an inner exception; the real class also offers an Errors
    /// collection of the provider's errors.
    /// </summary>
    public sealed class OleDbException : ExternalException
    {
        internal OleDbException(string message, Exception inner) : base(message, inner)
        {
            HResult = unchecked((int)0x80004005);
        }
    }

    public enum OleDbType
    {
        SmallInt = 2,
        Integer = 3,
        Boolean = 11,
        Char = 129,
        DBTimeStamp = 135,
        VarChar = 200,
        VarWChar = 202,
    }

    // The Jet functions that SQLite lacks, under the names JetSql gives them.
    internal static class JetFunctions
    {
        private static bool registered;

        internal static void Register()
        {
            if (registered) return;
            foreach (Type function in typeof(JetFunctions).GetNestedTypes(Reflection.BindingFlags.NonPublic))
                SqliteFunction.RegisterFunction(function);
            registered = true;
        }

        private static bool IsNull(object value)
        {
            return value == null || value is DBNull;
        }

        [SqliteFunction(Name = "JetNow", Arguments = 0, FuncType = FunctionType.Scalar)]
        private sealed class Now : SqliteFunction
        {
            public override object Invoke(object[] args) { return DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss"); }
        }

        [SqliteFunction(Name = "JetDate", Arguments = 0, FuncType = FunctionType.Scalar)]
        private sealed class Today : SqliteFunction
        {
            public override object Invoke(object[] args) { return DateTime.Today.ToString("yyyy-MM-dd HH:mm:ss"); }
        }

        [SqliteFunction(Name = "JetIsNull", Arguments = 1, FuncType = FunctionType.Scalar)]
        private sealed class IsNullFunction : SqliteFunction
        {
            public override object Invoke(object[] args) { return IsNull(args[0]) ? 1L : 0L; }
        }

        [SqliteFunction(Name = "JetNz", Arguments = -1, FuncType = FunctionType.Scalar)]
        private sealed class Nz : SqliteFunction
        {
            public override object Invoke(object[] args) { return !IsNull(args[0]) ? args[0] : args.Length > 1 ? args[1] : ""; }
        }

        [SqliteFunction(Name = "JetLeft", Arguments = 2, FuncType = FunctionType.Scalar)]
        private sealed class Left : SqliteFunction
        {
            public override object Invoke(object[] args)
            {
                if (IsNull(args[0])) return DBNull.Value;
                string s = Convert.ToString(args[0]);
                return s.Substring(0, Math.Min(s.Length, Convert.ToInt32(args[1])));
            }
        }

        [SqliteFunction(Name = "JetRight", Arguments = 2, FuncType = FunctionType.Scalar)]
        private sealed class Right : SqliteFunction
        {
            public override object Invoke(object[] args)
            {
                if (IsNull(args[0])) return DBNull.Value;
                string s = Convert.ToString(args[0]);
                return s.Substring(s.Length - Math.Min(s.Length, Convert.ToInt32(args[1])));
            }
        }
    }
}

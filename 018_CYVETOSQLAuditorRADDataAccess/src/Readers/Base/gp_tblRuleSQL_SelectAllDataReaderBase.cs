/*
 * Reads rows holding a rule SQL ID, a server version and an SQL statement, all as strings. The
 * constructor makes the connection from the common factory. Each of the three Select methods swaps
 * in a new command on that connection and returns the base OpenReader result. After that, the
 * positions cached by SetColumnOrdinals drive the getters and null checks.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
    using System;
    using System.Data;
    using System.Data.OleDb;
    using global::RAD.AppFramework.Data;
    using global::RAD.AppFramework.QueryObjects;
    using CYVETO.SQLAuditor.RAD.Common;

    public class gp_tblRuleSQL_SelectAllDataReaderBase : StronglyTypedDataReader
    {
        // Fields
        protected int m_RuleSQLIDOrdinal;
        protected int m_ServerVersionOrdinal;
        protected int m_SQLStatementOrdinal;

        // Methods
        public gp_tblRuleSQL_SelectAllDataReaderBase()
        {
            base.Connection = CommonFactory.CreateDataObjectFactory().CreateConnection();
        }

        public bool IsRuleSQLIDNull()
        {
            return base.DataRecord.IsDBNull(this.m_RuleSQLIDOrdinal);
        }

        public bool IsServerVersionNull()
        {
            return base.DataRecord.IsDBNull(this.m_ServerVersionOrdinal);
        }

        public bool IsSQLStatementNull()
        {
            return base.DataRecord.IsDBNull(this.m_SQLStatementOrdinal);
        }

        /// <summary>
        /// The lookup is by name, so the getters stay correct whatever order the procedure or view
        /// returns the three columns in.
        /// </summary>
        protected override void SetColumnOrdinals()
        {
            this.m_RuleSQLIDOrdinal = base.DataReader.GetOrdinal("RuleSQLID");
            this.m_ServerVersionOrdinal = base.DataReader.GetOrdinal("ServerVersion");
            this.m_SQLStatementOrdinal = base.DataReader.GetOrdinal("SQLStatement");
        }

        public bool SelectAll()
        {
            base.CommandSelect = CommonFactory.CreateDataObjectFactory().CreateCommand(base.Connection, System.Data.CommandType.StoredProcedure);
            base.CommandSelect.CommandText = "gp_gp_tblRuleSQL_SelectAll_SelectAll";
            return base.OpenReader();
        }

        public bool SelectByQuery(Query queryDefinition)
        {
            base.CommandSelect = CommonFactory.CreateDataObjectFactory().CreateCommand(base.Connection, System.Data.CommandType.Text);
            // An empty TableName points the query at the SQL view; otherwise the caller's table is
            // used unchanged.
            if (queryDefinition.TableName.Length == 0)
            {
                queryDefinition.TableName = "viewgp_tblRuleSQL_SelectAll";
            }
            queryDefinition.BuildCommand(base.CommandSelect);
            return base.OpenReader();
        }

        /// <summary>
        /// Both keys are strings here, not ints. Parameters are added RuleSQLID first, then
        /// ServerVersion; since OleDb binds by position, this order has to match the procedure's.
        /// </summary>
        public bool SelectByRuleSQLIDAndServerVersion(string RuleSQLID, string ServerVersion)
        {
            base.CommandSelect = CommonFactory.CreateDataObjectFactory().CreateCommand(base.Connection, System.Data.CommandType.StoredProcedure);
            base.CommandSelect.CommandText = "gp_gp_tblRuleSQL_SelectAll_SelectByRuleSQLIDAndServerVersion";
            // @RuleSQLID is declared as VarWChar with size 20, and @ServerVersion on the next line
            // with size 15.
            base.CommandSelect.Parameters.Add(CommonFactory.CreateDataObjectFactory().CreateCommandParameter("@RuleSQLID", OleDbType.VarWChar, 20, RuleSQLID));
            base.CommandSelect.Parameters.Add(CommonFactory.CreateDataObjectFactory().CreateCommandParameter("@ServerVersion", OleDbType.VarWChar, 15, ServerVersion));
            return base.OpenReader();
        }

        // Properties
        public string RuleSQLID
        {
            get
            {
                try
                {
                    // RuleSQLID is a string key, so the cast fails only on DBNull or on a column
                    // that is not a string.
                    return (string) base.DataRecord[this.m_RuleSQLIDOrdinal];
                }
                catch (InvalidCastException exception)
                {
                    throw new StrongTypingException("Cannot get value because it is DBNull.", exception);
                }
            }
        }

        public string ServerVersion
        {
            get
            {
                try
                {
                    return (string) base.DataRecord[this.m_ServerVersionOrdinal];
                }
                catch (InvalidCastException exception)
                {
                    throw new StrongTypingException("Cannot get value because it is DBNull.", exception);
                }
            }
        }

        public string SQLStatement
        {
            get
            {
                try
                {
                    // A DBNull statement becomes StrongTypingException rather than null, so test
                    // IsSQLStatementNull first.
                    return (string) base.DataRecord[this.m_SQLStatementOrdinal];
                }
                catch (InvalidCastException exception)
                {
                    throw new StrongTypingException("Cannot get value because it is DBNull.", exception);
                }
            }
        }
    }
}

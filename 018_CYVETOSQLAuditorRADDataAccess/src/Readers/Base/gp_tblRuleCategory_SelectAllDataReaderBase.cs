/*
 * Reads rule categories, each an ID and a name, through a StronglyTypedDataReader whose connection
 * comes from the common factory at construction. SelectAll, SelectByCategoryID and SelectByQuery
 * each replace the select command and return the result of the base OpenReader. SetColumnOrdinals
 * caches the two column positions, and the getters and null checks then read through them.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
    using System;
    using System.Data;
    using System.Data.OleDb;
    using global::RAD.AppFramework.Data;
    using global::RAD.AppFramework.QueryObjects;
    using CYVETO.SQLAuditor.RAD.Common;

    public class gp_tblRuleCategory_SelectAllDataReaderBase : StronglyTypedDataReader
    {
        // Fields
        protected int m_CategoryIDOrdinal;
        protected int m_CategoryNameOrdinal;

        // Methods
        public gp_tblRuleCategory_SelectAllDataReaderBase()
        {
            base.Connection = CommonFactory.CreateDataObjectFactory().CreateConnection();
        }

        public bool IsCategoryIDNull()
        {
            return base.DataRecord.IsDBNull(this.m_CategoryIDOrdinal);
        }

        public bool IsCategoryNameNull()
        {
            return base.DataRecord.IsDBNull(this.m_CategoryNameOrdinal);
        }

        /// <summary>
        /// Both columns are looked up by name, so a result set that lacks either name makes the
        /// lookup fail.
        /// </summary>
        protected override void SetColumnOrdinals()
        {
            this.m_CategoryIDOrdinal = base.DataReader.GetOrdinal("CategoryID");
            this.m_CategoryNameOrdinal = base.DataReader.GetOrdinal("CategoryName");
        }

        public bool SelectAll()
        {
            base.CommandSelect = CommonFactory.CreateDataObjectFactory().CreateCommand(base.Connection, System.Data.CommandType.StoredProcedure);
            base.CommandSelect.CommandText = "gp_gp_tblRuleCategory_SelectAll_SelectAll";
            return base.OpenReader();
        }

        public bool SelectByCategoryID(int CategoryID)
        {
            base.CommandSelect = CommonFactory.CreateDataObjectFactory().CreateCommand(base.Connection, System.Data.CommandType.StoredProcedure);
            base.CommandSelect.CommandText = "gp_gp_tblRuleCategory_SelectAll_SelectByCategoryID";
            // @CategoryID is sent as an OleDb Integer; for a CategoryID of 3, the procedure
            // receives @CategoryID = 3.
            base.CommandSelect.Parameters.Add(CommonFactory.CreateDataObjectFactory().CreateCommandParameter("@CategoryID", OleDbType.Integer, CategoryID));
            return base.OpenReader();
        }

        public bool SelectByQuery(Query queryDefinition)
        {
            base.CommandSelect = CommonFactory.CreateDataObjectFactory().CreateCommand(base.Connection, System.Data.CommandType.Text);
            // Only an empty table name is replaced with the category view. Any name already set is
            // kept, and BuildCommand uses it.
            if (queryDefinition.TableName.Length == 0)
            {
                queryDefinition.TableName = "viewgp_tblRuleCategory_SelectAll";
            }
            queryDefinition.BuildCommand(base.CommandSelect);
            return base.OpenReader();
        }

        // Properties
        public int CategoryID
        {
            get
            {
                try
                {
                    // Although the ID is an int, this getter is guarded: a DBNull becomes
                    // StrongTypingException, so call IsCategoryIDNull first when the ID may be
                    // missing.
                    return (int) base.DataRecord[this.m_CategoryIDOrdinal];
                }
                catch (InvalidCastException exception)
                {
                    throw new StrongTypingException("Cannot get value because it is DBNull.", exception);
                }
            }
        }

        public string CategoryName
        {
            get
            {
                try
                {
                    // The name has the same guard, so this getter never returns null.
                    return (string) base.DataRecord[this.m_CategoryNameOrdinal];
                }
                catch (InvalidCastException exception)
                {
                    throw new StrongTypingException("Cannot get value because it is DBNull.", exception);
                }
            }
        }
    }
}

/*
 * Reads rows of two strings, Name and Summary, either from the gp_qryValidateTableName_SelectAll
 * procedure or from a query against the viewqryValidateTableName view. The constructor gets a
 * connection from the common factory. SelectAll or SelectByQuery then sets the command and opens
 * the reader through the base class, and SetColumnOrdinals caches the positions the getters read.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
    using System;
    using System.Data;
    using System.Data.OleDb;
    using global::RAD.AppFramework.Data;
    using global::RAD.AppFramework.QueryObjects;
    using CYVETO.SQLAuditor.RAD.Common;

    public class qryValidateTableNameDataReaderBase : StronglyTypedDataReader
    {
        // Fields
        protected int m_NameOrdinal;
        protected int m_SummaryOrdinal;

        // Methods
        public qryValidateTableNameDataReaderBase()
        {
            base.Connection = CommonFactory.CreateDataObjectFactory().CreateConnection();
        }

        public bool IsNameNull()
        {
            return base.DataRecord.IsDBNull(this.m_NameOrdinal);
        }

        public bool IsSummaryNull()
        {
            return base.DataRecord.IsDBNull(this.m_SummaryOrdinal);
        }

        protected override void SetColumnOrdinals()
        {
            this.m_NameOrdinal = base.DataReader.GetOrdinal("Name");
            this.m_SummaryOrdinal = base.DataReader.GetOrdinal("Summary");
        }

        /// <summary>
        /// This takes no parameters and returns whatever the base OpenReader reports.
        /// </summary>
        public bool SelectAll()
        {
            base.CommandSelect = CommonFactory.CreateDataObjectFactory().CreateCommand(base.Connection, System.Data.CommandType.StoredProcedure);
            base.CommandSelect.CommandText = "gp_qryValidateTableName_SelectAll";
            return base.OpenReader();
        }

        public bool SelectByQuery(Query queryDefinition)
        {
            // This is a Text command whose body comes from BuildCommand. An empty TableName is
            // first replaced with the view name, and a null one throws on Length.
            base.CommandSelect = CommonFactory.CreateDataObjectFactory().CreateCommand(base.Connection, System.Data.CommandType.Text);
            if (queryDefinition.TableName.Length == 0)
            {
                queryDefinition.TableName = "viewqryValidateTableName";
            }
            queryDefinition.BuildCommand(base.CommandSelect);
            return base.OpenReader();
        }

        // Properties
        public string Name
        {
            get
            {
                try
                {
                    // Both getters rethrow the InvalidCastException from a DBNull value as
                    // StrongTypingException, so check IsNameNull or IsSummaryNull first.
                    return (string) base.DataRecord[this.m_NameOrdinal];
                }
                catch (InvalidCastException exception)
                {
                    throw new StrongTypingException("Cannot get value because it is DBNull.", exception);
                }
            }
        }

        public string Summary
        {
            get
            {
                try
                {
                    return (string) base.DataRecord[this.m_SummaryOrdinal];
                }
                catch (InvalidCastException exception)
                {
                    throw new StrongTypingException("Cannot get value because it is DBNull.", exception);
                }
            }
        }
    }
}

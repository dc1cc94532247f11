/*
 * Reads a three-column result set, from a stored procedure or from a Query built against a view,
 * through typed read-only properties over the current record. The constructor makes the
 * connection. Each select binds a new command to it and calls the inherited OpenReader.
 * SetColumnOrdinals caches column positions by name for the getters and null checks to use.
 */
#region Using Directives

using System;

using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;

using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.DataAccess;

#endregion

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
    /// <summary>
    /// Holds only column positions; connection, command and record access are inherited from
    /// StronglyTypedDataReader.
    /// </summary>
    public class qrySchemaIndexesClusteredColumnsDataReaderBase : StronglyTypedDataReader
    {
        #region Protected Column Ordinals

        /// <summary>
        /// Set by SetColumnOrdinals. Before that each is 0 and would point every getter at the
        /// first column.
        /// </summary>
        protected int m_ObjectNameOrdinal;
        protected int m_ColumnNameOrdinal;
        protected int m_ClusteredOrdinal;
        #endregion

        #region Constructors

        public  qrySchemaIndexesClusteredColumnsDataReaderBase()
        {
            DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
            this.Connection = factory.CreateConnection();
        }

        #endregion

        #region Public Properties

        //-----------------------------------------------------------------
        /// <summary>
        /// Property ObjectName
        /// </summary>
        //-----------------------------------------------------------------
        public System.String ObjectName
        {
            get
            {
                try
                {
                    // A DBNull ObjectName fails the String cast and is rethrown below as
                    // StrongTypingException. IsObjectNameNull tests for it without throwing.
                    return (System.String)this.DataRecord.GetValue(m_ObjectNameOrdinal);
                }
                catch(InvalidCastException ex)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
                 }
            }
        }

        //-----------------------------------------------------------------
        /// <summary>
        /// Property ColumnName
        /// </summary>
        //-----------------------------------------------------------------
        public System.String ColumnName
        {
            get
            {
                try
                {
                    return (System.String)this.DataRecord.GetValue(m_ColumnNameOrdinal);
                }
                catch(InvalidCastException ex)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
                 }
            }
        }

        //-----------------------------------------------------------------
        /// <summary>
        /// Property Clustered
        /// </summary>
        //-----------------------------------------------------------------
        public System.Boolean Clustered
        {
            get
            {
                // There is no try block here, so a DBNull Clustered surfaces as a raw
                // InvalidCastException. The null checks in this class cover only ObjectName and
                // ColumnName.
                return (System.Boolean)this.DataRecord.GetValue(m_ClusteredOrdinal);
            }
        }


        #endregion

        #region SetColumnOrdinals 

        /// <summary>
        /// Maps the three column names to positions. An absent name makes GetOrdinal throw, so the
        /// queried source must return all three.
        /// </summary>
        protected override void SetColumnOrdinals()
        {
            m_ObjectNameOrdinal = this.DataReader.GetOrdinal("ObjectName");
            m_ColumnNameOrdinal = this.DataReader.GetOrdinal("ColumnName");
            m_ClusteredOrdinal = this.DataReader.GetOrdinal("Clustered");
        }

        #endregion

        #region DataAccess Methods

        public bool SelectAll() 
        {
            DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
            this.CommandSelect = factory.CreateCommand(this.Connection, System.Data.CommandType.StoredProcedure);
            // No parameters are bound. The call replaces CommandSelect and returns OpenReader's
            // result.
            this.CommandSelect.CommandText = "gp_qrySchemaIndexesClusteredColumns_SelectAll";

            return this.OpenReader();
        }

        public bool SelectByQuery(Query queryDefinition)
        {
            DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
            this.CommandSelect = factory.CreateCommand(this.Connection, System.Data.CommandType.Text);

            // An empty TableName is set to the view name on the caller's own Query object, so the
            // change outlives this call. A null TableName throws here.
            if (queryDefinition.TableName.Length == 0)
            {
                queryDefinition.TableName = "viewqrySchemaIndexesClusteredColumns";
            }
            queryDefinition.BuildCommand(this.CommandSelect);

            return this.OpenReader();
        }
        #endregion

        #region Null Checking
        //-----------------------------------------------------------------
        /// <summary>
        /// Used to determine if current column value is DBNull
        /// </summary>
        //-----------------------------------------------------------------
        public bool IsObjectNameNull()
        {
            return this.DataRecord.IsDBNull(m_ObjectNameOrdinal);
        }
        //-----------------------------------------------------------------
        /// <summary>
        /// Used to determine if current column value is DBNull
        /// </summary>
        //-----------------------------------------------------------------
        public bool IsColumnNameNull()
        {
            return this.DataRecord.IsDBNull(m_ColumnNameOrdinal);
        }

        #endregion

    }
}

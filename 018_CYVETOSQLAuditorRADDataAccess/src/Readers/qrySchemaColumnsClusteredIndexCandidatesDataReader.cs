using System;
using System.Data;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base;
using RAD.AppFramework.Data;
using System.Data.OleDb;
using RAD.AppFramework.QueryObjects;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
    /// <summary>
    /// Takes the result of an executed database command and produces an object with methods for more explicit data retrieval.
    /// </summary>
    public class qrySchemaColumnsClusteredIndexCandidatesDataReader : qrySchemaColumnsClusteredIndexCandidatesDataReaderBase
    {
        /// <summary>
        /// Constructor for creating a strongly-typed data reader from a qrySchemaColumnsClusteredIndexCandidates.
        /// </summary>
        public qrySchemaColumnsClusteredIndexCandidatesDataReader() : base()
        {

        }
    }

    /// <summary>
    /// Takes the result of an executed database command and produces an object with methods for more explicit data retrieval.
    /// </summary>
    public class qryRulesToRerunDataReader : qryRulesToRerunDataReaderBase
    {
        /// <summary>
        /// Constructor for creating a strongly-typed data reader from a qryRulesToRerun.
        /// </summary>
        public qryRulesToRerunDataReader() : base()
        {

        }
    }
}

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
    /// <summary>
    /// Takes the result of an executed database command and produces an object with methods for more explicit data retrieval.
    /// </summary>
    public class qrySchemaColumnsClusteredIndexCandidatesDataReaderBase : StronglyTypedDataReader
    {
        /// <summary>
        /// Constructor for creating a strongly-typed data reader from a qrySchemaColumnsClusteredIndexCandidates.
        /// </summary>
        public qrySchemaColumnsClusteredIndexCandidatesDataReaderBase() : base()
        {
            // Each reader gets its own connection from the factory at construction, so every
            // Select method below runs against the connection created here.
            DatabaseAccessObjectFactory dao = CommonFactory.CreateDataObjectFactory();
            this.Connection = dao.CreateConnection();
        }
        
        #region Column Value Properties
        
        /// <summary>
        /// Gets the value for the ObjectOwner column.
        /// </summary>
        /// <value>A <see cref="string"/> value from the underlying <see cref="IDataRecord"/>.</value>
        /// <exception cref="System.Data.StrongTypingException">If the underlying value is <see cref="DBNull.Value"/>.</exception>
        public string ObjectOwner 
        {
            get
            {
                try
                {
                    // A DBNull field makes the cast throw InvalidCastException, which is rewrapped
                    // as StrongTypingException; IsObjectOwnerNull lets callers check first.
                    return (string) this.DataRecord[m_ObjectOwnerOrdinal];
                }
                catch (System.InvalidCastException e)
                {
                    // Any other InvalidCastException, such as a non-string column, is reported
                    // with this same DBNull message.
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
                }
            }
        }
        
        /// <summary>
        /// Gets the value for the ObjectName column.
        /// </summary>
        /// <value>A <see cref="string"/> value from the underlying <see cref="IDataRecord"/>.</value>
        /// <exception cref="System.Data.StrongTypingException">If the underlying value is <see cref="DBNull.Value"/>.</exception>
        public string ObjectName 
        {
            get
            {
                try
                {
                    return (string) this.DataRecord[m_ObjectNameOrdinal];
                }
                catch (System.InvalidCastException e)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
                }
            }
        }
        
        /// <summary>
        /// Gets the value for the Name column.
        /// </summary>
        /// <value>A <see cref="string"/> value from the underlying <see cref="IDataRecord"/>.</value>
        /// <exception cref="System.Data.StrongTypingException">If the underlying value is <see cref="DBNull.Value"/>.</exception>
        public string Name 
        {
            get
            {
                try
                {
                    return (string) this.DataRecord[m_NameOrdinal];
                }
                catch (System.InvalidCastException e)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
                }
            }
        }
        
        /// <summary>
        /// Gets the value for the Datatype column.
        /// </summary>
        /// <value>A <see cref="string"/> value from the underlying <see cref="IDataRecord"/>.</value>
        /// <exception cref="System.Data.StrongTypingException">If the underlying value is <see cref="DBNull.Value"/>.</exception>
        public string Datatype 
        {
            get
            {
                try
                {
                    return (string) this.DataRecord[m_DatatypeOrdinal];
                }
                catch (System.InvalidCastException e)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
                }
            }
        }
        #endregion

        #region Column Ordinal Members
	
        /// <summary>
        /// The ordinals stay zero until SetColumnOrdinals runs, so reading a property before that
        /// reads column 0.
        /// </summary>
        protected int m_ObjectOwnerOrdinal;
        protected int m_ObjectNameOrdinal;
        protected int m_NameOrdinal;
        protected int m_DatatypeOrdinal;
        #endregion

        /// <summary>
        /// Given the configured column names for this result set, this method determines and stores the column
        /// ordinals so the underlying field values can be returned in their proper strongly-typed representation.
        /// </summary>
        protected override void SetColumnOrdinals()
        {
            ///Gets the column ordinal for the ObjectOwner column.
            m_ObjectOwnerOrdinal = this.DataReader.GetOrdinal("ObjectOwner");
            ///Gets the column ordinal for the ObjectName column.
            m_ObjectNameOrdinal = this.DataReader.GetOrdinal("ObjectName");
            ///Gets the column ordinal for the Name column.
            m_NameOrdinal = this.DataReader.GetOrdinal("Name");
            ///Gets the column ordinal for the Datatype column.
            m_DatatypeOrdinal = this.DataReader.GetOrdinal("Datatype");
        }

        #region Data Retrieval Methods

        /// <summary>
        /// Maps all rows to a qrySchemaColumnsClusteredIndexCandidates table.
        /// </summary>
        /// <returns>True if the operation succeeded, false otherwise.</returns>
        public bool SelectAll()
        {
			DatabaseAccessObjectFactory dao = CommonFactory.CreateDataObjectFactory();
            this.CommandSelect = dao.CreateCommand(this.Connection, CommandType.StoredProcedure);
            // The result set must expose ObjectOwner, ObjectName, Name and Datatype, or GetOrdinal
            // throws.
            this.CommandSelect.CommandText = "gp_qrySchemaColumnsClusteredIndexCandidates_SelectAll";
            return this.OpenReader();
        }

        /// <summary>
        /// Maps all rows to a qrySchemaColumnsClusteredIndexCandidates table based on the query definition.
        /// </summary>
        /// <param name="queryDefinition">A <see cref="Query"/> instance that will be used to select data.</param>
        /// <returns>True if the operation succeeded, false otherwise.</returns>
        public bool SelectByQuery(Query queryDefinition)
        {
			DatabaseAccessObjectFactory dao = CommonFactory.CreateDataObjectFactory();
            this.CommandSelect = dao.CreateCommand(this.Connection, CommandType.Text);
			// An empty TableName falls back to the default view; a null TableName throws
			// NullReferenceException here instead.
			if (queryDefinition.TableName.Length == 0)
			{
                // The default is written into the caller's Query, so the change outlives this
                // call.
                queryDefinition.TableName = "viewqrySchemaColumnsClusteredIndexCandidates";
			}
            queryDefinition.BuildCommand(this.CommandSelect);
            return this.OpenReader();
        }

        #endregion
        
        #region Helper Methods
        
        /// <summary>
        /// Returns True if ObjectOwner is null in the qrySchemaColumnsClusteredIndexCandidates underlying record.
        /// </summary>
        /// <returns>True if ObjectOwner is null, False otherwise.</returns>
        public bool IsObjectOwnerNull()
        {
             // Call these before the matching property to avoid its StrongTypingException on a
             // null column.
             return this.DataRecord.IsDBNull(m_ObjectOwnerOrdinal);
        }
        
        /// <summary>
        /// Returns True if ObjectName is null in the qrySchemaColumnsClusteredIndexCandidates underlying record.
        /// </summary>
        /// <returns>True if ObjectName is null, False otherwise.</returns>
        public bool IsObjectNameNull()
        {
             return this.DataRecord.IsDBNull(m_ObjectNameOrdinal);
        }
        
        /// <summary>
        /// Returns True if Name is null in the qrySchemaColumnsClusteredIndexCandidates underlying record.
        /// </summary>
        /// <returns>True if Name is null, False otherwise.</returns>
        public bool IsNameNull()
        {
             return this.DataRecord.IsDBNull(m_NameOrdinal);
        }
        
        /// <summary>
        /// Returns True if Datatype is null in the qrySchemaColumnsClusteredIndexCandidates underlying record.
        /// </summary>
        /// <returns>True if Datatype is null, False otherwise.</returns>
        public bool IsDatatypeNull()
        {
             return this.DataRecord.IsDBNull(m_DatatypeOrdinal);
        }
        #endregion

    }
}

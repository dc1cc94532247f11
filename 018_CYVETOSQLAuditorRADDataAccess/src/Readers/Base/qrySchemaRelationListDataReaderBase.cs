using System;
using System.Data;
using System.Data.OleDb;

using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;

using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.DataAccess.Readers;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
    /// <summary>
    /// This class is a strongly typed DataReader class for the qrySchemaRelationList view.
    /// Meta description for the qrySchemaRelationList view: 
    /// 
    /// </summary>
    /// <remarks>
    /// Use this class to loop through the collection of rows inside the qrySchemaRelationList view.
    /// At the same time, you will have strongly typed access to each column inside the current row.
    /// In case you need the strongly typed values, call the SelectAll method. All properties of this class
    /// relate to columns of the qrySchemaRelationList view.
    /// </remarks>
    /// <example>
    /// The following example illustrates the use of the Reader object.
    /// <code>
    /// // Use this object to loop through all the records inside
    /// // the qrySchemaRelationList view.
    /// 
    /// qrySchemaRelationListDataReader objQrySchemaRelationListDataReader = new qrySchemaRelationListDataReader();
    /// objQrySchemaRelationListDataReader.SelectAll();
    /// while (objQrySchemaRelationListDataReader.Read())
    /// {
    /// // Use the properties to access each column
    /// // within this row...
    /// 
    /// // Example:
    /// if (objQrySchemaRelationListDataReader.ObjectOwner == "My Value")
    /// {
    /// //...
    /// }
    /// 
    /// //...
    /// } // while() loop ends here
    /// </code>
    /// <para>Visit http://www.mygeneration.com for more</para>
    /// </example>
    public class qrySchemaRelationListDataReaderBase : StronglyTypedDataReader 
	{	
		/// <summary>Constructor.</summary>
        public qrySchemaRelationListDataReaderBase()
        {
            DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
            base.Connection = objFactory.CreateConnection();
        }

		#region Data Reader Property Wrappers
        /// <summary>
        /// This is the ObjectOwner database column wrapper property.
        /// Type: LONGVARWCHAR
        /// </summary>
        public string ObjectOwner  
        {
            get 
            {
                try 
                {
                    // These LONGVARWCHAR columns are still read with a plain string cast; a DBNull
                    // value ends in StrongTypingException, so use the matching Is...Null check
                    // first.
                    return (string)DataRecord[this.m_ObjectOwnerOrdinal];
                }
                catch (InvalidCastException e)
                {
                    throw new StrongTypingException("Cannot get value because it is DBNull.", e);
                }
            }
        }
        /// <summary>
        /// This is the Name database column wrapper property.
        /// Type: VARWCHAR
        /// </summary>
        public string Name  
        {
            get 
            {
                try 
                {
                    return (string)DataRecord[this.m_NameOrdinal];
                }
                catch (InvalidCastException e)
                {
                    throw new StrongTypingException("Cannot get value because it is DBNull.", e);
                }
            }
        }
        /// <summary>
        /// This is the ObjectName database column wrapper property.
        /// Type: LONGVARWCHAR
        /// </summary>
        public string ObjectName  
        {
            get 
            {
                try 
                {
                    return (string)DataRecord[this.m_ObjectNameOrdinal];
                }
                catch (InvalidCastException e)
                {
                    throw new StrongTypingException("Cannot get value because it is DBNull.", e);
                }
            }
        }
        /// <summary>
        /// This is the ReferencedKey database column wrapper property.
        /// Type: WSTR
        /// </summary>
        public string ReferencedKey  
        {
            get 
            {
                try 
                {
                    return (string)DataRecord[this.m_ReferencedKeyOrdinal];
                }
                catch (InvalidCastException e)
                {
                    throw new StrongTypingException("Cannot get value because it is DBNull.", e);
                }
            }
        }
        /// <summary>
        /// This is the ReferencedTableOwner database column wrapper property.
        /// Type: LONGVARWCHAR
        /// </summary>
        public string ReferencedTableOwner  
        {
            get 
            {
                try 
                {
                    return (string)DataRecord[this.m_ReferencedTableOwnerOrdinal];
                }
                catch (InvalidCastException e)
                {
                    throw new StrongTypingException("Cannot get value because it is DBNull.", e);
                }
            }
        }
        /// <summary>
        /// This is the ReferencedTableName database column wrapper property.
        /// Type: LONGVARWCHAR
        /// </summary>
        public string ReferencedTableName  
        {
            get 
            {
                try 
                {
                    return (string)DataRecord[this.m_ReferencedTableNameOrdinal];
                }
                catch (InvalidCastException e)
                {
                    throw new StrongTypingException("Cannot get value because it is DBNull.", e);
                }
            }
        }
        /// <summary>
        /// This is the FillFactor database column wrapper property.
        /// Type: INTEGER
        /// </summary>
        public int FillFactor  
        {
            get 
            {
                try 
                {
                    // A DBNull FillFactor fails the int cast and becomes StrongTypingException;
                    // IsFillFactorNull lets callers handle a missing value.
                    return (int)DataRecord[this.m_FillFactorOrdinal];
                }
                catch (InvalidCastException e)
                {
                    throw new StrongTypingException("Cannot get value because it is DBNull.", e);
                }
            }
        }
        /// <summary>
        /// This is the Checked database column wrapper property.
        /// Type: BOOLEAN
        /// </summary>
        public bool Checked  
        {
            get 
            {
                // Checked, Clustered, ExcludeReplication, IsUpdateCascade and IsDeleteCascade are
                // cast straight to bool with no catch and no null check, so a DBNull value in any
                // of them throws InvalidCastException.
                return (bool)DataRecord[this.m_CheckedOrdinal];
            }
        }
        /// <summary>
        /// This is the Clustered database column wrapper property.
        /// Type: BOOLEAN
        /// </summary>
        public bool Clustered  
        {
            get 
            {
                return (bool)DataRecord[this.m_ClusteredOrdinal];
            }
        }
        /// <summary>
        /// This is the ExcludeReplication database column wrapper property.
        /// Type: BOOLEAN
        /// </summary>
        public bool ExcludeReplication  
        {
            get 
            {
                return (bool)DataRecord[this.m_ExcludeReplicationOrdinal];
            }
        }
        /// <summary>
        /// This is the IsUpdateCascade database column wrapper property.
        /// Type: BOOLEAN
        /// </summary>
        public bool IsUpdateCascade  
        {
            get 
            {
                return (bool)DataRecord[this.m_IsUpdateCascadeOrdinal];
            }
        }
        /// <summary>
        /// This is the IsDeleteCascade database column wrapper property.
        /// Type: BOOLEAN
        /// </summary>
        public bool IsDeleteCascade  
        {
            get 
            {
                return (bool)DataRecord[this.m_IsDeleteCascadeOrdinal];
            }
        }
        /// <summary>
        /// This is the ID database column wrapper property.
        /// Type: INTEGER
        /// </summary>
        public int ID  
        {
            get 
            {
                try 
                {
                    // ID is wrapped in a catch here, unlike the bool columns, and can be tested
                    // with IsIDNull.
                    return (int)DataRecord[this.m_IDOrdinal];
                }
                catch (InvalidCastException e)
                {
                    throw new StrongTypingException("Cannot get value because it is DBNull.", e);
                }
            }
        }
		#endregion

		/// <summary>Sets the ordinals for the columns given the reader </summary>
        protected override void SetColumnOrdinals()
		{
        	// All thirteen ordinals are looked up by name once per result; any renamed or missing
        	// column makes opening fail.
        	m_ObjectOwnerOrdinal = DataReader.GetOrdinal("ObjectOwner");
        	m_NameOrdinal = DataReader.GetOrdinal("Name");
        	m_ObjectNameOrdinal = DataReader.GetOrdinal("ObjectName");
        	m_ReferencedKeyOrdinal = DataReader.GetOrdinal("ReferencedKey");
        	m_ReferencedTableOwnerOrdinal = DataReader.GetOrdinal("ReferencedTableOwner");
        	m_ReferencedTableNameOrdinal = DataReader.GetOrdinal("ReferencedTableName");
        	m_FillFactorOrdinal = DataReader.GetOrdinal("FillFactor");
        	m_CheckedOrdinal = DataReader.GetOrdinal("Checked");
        	m_ClusteredOrdinal = DataReader.GetOrdinal("Clustered");
        	m_ExcludeReplicationOrdinal = DataReader.GetOrdinal("ExcludeReplication");
        	m_IsUpdateCascadeOrdinal = DataReader.GetOrdinal("IsUpdateCascade");
        	m_IsDeleteCascadeOrdinal = DataReader.GetOrdinal("IsDeleteCascade");
        	m_IDOrdinal = DataReader.GetOrdinal("ID");
		}

		/// <summary>
		/// Selects the records from the qrySchemaRelationList 
		/// into the reader given the Data Base Manager
		/// </summary>
		/// <returns>A Boolean indicating success or failure</returns>
        public bool SelectAll()
		{
            DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = objFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			// There is no key-based select for this source, only SelectAll and SelectByQuery.
			CommandSelect.CommandText = "gp_qrySchemaRelationList_SelectAll";
			return OpenReader();
		}

		/// <summary>
        /// Selects records from the qrySchemaRelationList table based upon the params in the query object.
		/// Use this method only where necessary, such as complex queries.
		/// </summary>
		/// <param name="queryDefinition">A query object that contains where clauses, joins, sorts and subqueries.</param>
		/// <returns>A valid Boolean if successful</returns>
		public bool SelectByQuery(Query queryDefinition)
		{
            DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = objFactory.CreateCommand(Connection, CommandType.Text);
			// A blank TableName gets the default source name, and that name stays on the Query
			// object afterwards.
			if (queryDefinition.TableName.Length == 0) queryDefinition.TableName = "viewqrySchemaRelationList";
			queryDefinition.BuildCommand(CommandSelect);
			return OpenReader();	
		}
		

		#region Columns Nullable Property Wrappers
        /// <summary>
        /// ObjectOwner property. Returns a bool indiciating if the value is null.
        /// Type: LONGVARWCHAR
        /// </summary>
        public bool IsObjectOwnerNull()
        {
            return DataRecord.IsDBNull(this.m_ObjectOwnerOrdinal) ;
        }
        /// <summary>
        /// Name property. Returns a bool indiciating if the value is null.
        /// Type: VARWCHAR
        /// </summary>
        public bool IsNameNull()
        {
            return DataRecord.IsDBNull(this.m_NameOrdinal) ;
        }
        /// <summary>
        /// ObjectName property. Returns a bool indiciating if the value is null.
        /// Type: LONGVARWCHAR
        /// </summary>
        public bool IsObjectNameNull()
        {
            return DataRecord.IsDBNull(this.m_ObjectNameOrdinal) ;
        }
        /// <summary>
        /// ReferencedKey property. Returns a bool indiciating if the value is null.
        /// Type: WSTR
        /// </summary>
        public bool IsReferencedKeyNull()
        {
            return DataRecord.IsDBNull(this.m_ReferencedKeyOrdinal) ;
        }
        /// <summary>
        /// ReferencedTableOwner property. Returns a bool indiciating if the value is null.
        /// Type: LONGVARWCHAR
        /// </summary>
        public bool IsReferencedTableOwnerNull()
        {
            return DataRecord.IsDBNull(this.m_ReferencedTableOwnerOrdinal) ;
        }
        /// <summary>
        /// ReferencedTableName property. Returns a bool indiciating if the value is null.
        /// Type: LONGVARWCHAR
        /// </summary>
        public bool IsReferencedTableNameNull()
        {
            return DataRecord.IsDBNull(this.m_ReferencedTableNameOrdinal) ;
        }
        /// <summary>
        /// FillFactor property. Returns a bool indiciating if the value is null.
        /// Type: INTEGER
        /// </summary>
        public bool IsFillFactorNull()
        {
            return DataRecord.IsDBNull(this.m_FillFactorOrdinal) ;
        }
        /// <summary>
        /// ID property. Returns a bool indiciating if the value is null.
        /// Type: INTEGER
        /// </summary>
        public bool IsIDNull()
        {
            return DataRecord.IsDBNull(this.m_IDOrdinal) ;
        }
		#endregion

		#region Private Column Ordinals
        protected int m_ObjectOwnerOrdinal = 0; 
        protected int m_NameOrdinal = 0; 
        protected int m_ObjectNameOrdinal = 0; 
        protected int m_ReferencedKeyOrdinal = 0; 
        protected int m_ReferencedTableOwnerOrdinal = 0; 
        protected int m_ReferencedTableNameOrdinal = 0; 
        protected int m_FillFactorOrdinal = 0; 
        protected int m_CheckedOrdinal = 0; 
        protected int m_ClusteredOrdinal = 0; 
        protected int m_ExcludeReplicationOrdinal = 0; 
        protected int m_IsUpdateCascadeOrdinal = 0; 
        protected int m_IsDeleteCascadeOrdinal = 0; 
        protected int m_IDOrdinal = 0; 
		#endregion
	} //End qrySchemaRelationListDataReaderBase 
} //End namespace

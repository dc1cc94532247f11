/*
 * Reads rows that describe triggers (trigger owner and name, the TriggerFor fields, creation date,
 * insert/update/delete flags, type and script) and exposes the current row as typed properties.
 * SelectAll, SelectByQuery and SelectByTriggerOwnerAndTriggerName each put a new command into
 * CommandSelect on the connection opened in the constructor, then hand off to OpenReader.
 * SetColumnOrdinals caches each column's position by name, and every getter and null check indexes
 * DataRecord with those positions. The ordinals must therefore be set for the current result
 * before any property is read. The three flag properties behave differently from the rest: they
 * have no null check and no wrapped exception.
 */
using System;
using System.Data;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.DataAccess;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	/// <summary>
	/// Base Class: gp_schemaTriggers_DataReader
	/// 
	/// Note: This class is a base class, do not put any customer business logic in here,
	/// any business logic should be added to the sub class of this class.
	/// </summary>
	public class gp_schemaTriggers_SelectAllDataReaderBase : StronglyTypedDataReader
	{
    
		/// <summary>
		/// Column positions filled by SetColumnOrdinals. Each one is 0 until that runs.
		/// </summary>
		protected int	m_TriggerOwnerOrdinal;
		protected int	m_TriggerNameOrdinal;
		protected int	m_TriggerForOrdinal;
		protected int	m_TriggerForOwnerOrdinal;
		protected int	m_TriggerForNameOrdinal;
		protected int	m_CreateDateOrdinal;
		protected int	m_InsertOrdinal;
		protected int	m_UpdateOrdinal;
		protected int	m_DeleteOrdinal;
		protected int	m_TypeOrdinal;
		protected int	m_SQLScriptOrdinal;

		/// <summary>
		/// Creates the single connection that every Select method's command will use. Nothing is
		/// queried yet.
		/// </summary>
		public gp_schemaTriggers_SelectAllDataReaderBase()
		{
			DatabaseAccessObjectFactory daoFactory = CommonFactory.CreateDataObjectFactory();
			Connection = daoFactory.CreateConnection();
            
		}






		public string TriggerOwner
		{
			get 
			{
				try 
				{
					// Casting a DBNull to string throws InvalidCastException. IsTriggerOwnerNull
					// lets the caller test for it first.
					return (string) DataRecord[m_TriggerOwnerOrdinal];
				}
				catch (InvalidCastException ice)
				{ 
					// The caught exception is kept as the inner exception. A type mismatch is
					// reported with this same DBNull message.
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ice);
				}				
			}
		}
		
		public string TriggerName
		{
			get 
			{
				try 
				{
					return (string) DataRecord[m_TriggerNameOrdinal];
				}
				catch (InvalidCastException ice)
				{ 
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ice);
				}				
			}
		}
		
		public string TriggerFor
		{
			get 
			{
				try 
				{
					return (string) DataRecord[m_TriggerForOrdinal];
				}
				catch (InvalidCastException ice)
				{ 
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ice);
				}				
			}
		}
		
		public string TriggerForOwner
		{
			get 
			{
				try 
				{
					return (string) DataRecord[m_TriggerForOwnerOrdinal];
				}
				catch (InvalidCastException ice)
				{ 
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ice);
				}				
			}
		}
		
		public string TriggerForName
		{
			get 
			{
				try 
				{
					return (string) DataRecord[m_TriggerForNameOrdinal];
				}
				catch (InvalidCastException ice)
				{ 
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ice);
				}				
			}
		}
		
		public DateTime CreateDate
		{
			get 
			{
				try 
				{
					// A DateTime cast needs a boxed DateTime. A null creation date ends in the
					// wrapped StrongTypingException.
					return (DateTime) DataRecord[m_CreateDateOrdinal];
				}
				catch (InvalidCastException ice)
				{ 
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ice);
				}				
			}
		}
		
		public bool Insert
		{
			get 
			{
				// Unlike the string and date getters, a DBNull here surfaces as a bare
				// InvalidCastException, and there is no IsInsertNull check to guard against it.
				return (bool) DataRecord[m_InsertOrdinal];
				
			}
		}
		
		public bool Update
		{
			get 
			{
				return (bool) DataRecord[m_UpdateOrdinal];
				
			}
		}
		
		public bool Delete
		{
			get 
			{
				return (bool) DataRecord[m_DeleteOrdinal];
				
			}
		}
		
		/// <summary>
		/// Wrapped like the other string properties. IsTypeNull is the matching guard.
		/// </summary>
		public string Type
		{
			get 
			{
				try 
				{
					return (string) DataRecord[m_TypeOrdinal];
				}
				catch (InvalidCastException ice)
				{ 
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ice);
				}				
			}
		}
		
		public string SQLScript
		{
			get 
			{
				try 
				{
					return (string) DataRecord[m_SQLScriptOrdinal];
				}
				catch (InvalidCastException ice)
				{ 
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ice);
				}				
			}
		}

        /// <summary>
        /// GetOrdinal throws for a name the result does not contain, so the procedures, the view
        /// and any custom query must all return these eleven columns.
        /// </summary>
        protected override void SetColumnOrdinals()
        {
            m_TriggerOwnerOrdinal = DataReader.GetOrdinal("TriggerOwner");
            m_TriggerNameOrdinal = DataReader.GetOrdinal("TriggerName");
            m_TriggerForOrdinal = DataReader.GetOrdinal("TriggerFor");
            m_TriggerForOwnerOrdinal = DataReader.GetOrdinal("TriggerForOwner");
            m_TriggerForNameOrdinal = DataReader.GetOrdinal("TriggerForName");
            m_CreateDateOrdinal = DataReader.GetOrdinal("CreateDate");
            m_InsertOrdinal = DataReader.GetOrdinal("Insert");
            m_UpdateOrdinal = DataReader.GetOrdinal("Update");
            m_DeleteOrdinal = DataReader.GetOrdinal("Delete");
            m_TypeOrdinal = DataReader.GetOrdinal("Type");
            m_SQLScriptOrdinal = DataReader.GetOrdinal("SQLScript");
        }

        public bool SelectAll()
        {
            DatabaseAccessObjectFactory daoFactory =
                    CommonFactory.CreateDataObjectFactory();
            // Overwrites any earlier CommandSelect. Only the most recent Select defines what
            // OpenReader executes.
            CommandSelect = daoFactory.CreateCommand(Connection, CommandType.StoredProcedure);
            CommandSelect.CommandText = "gp_gp_schemaTriggers_SelectAll_SelectAll";


            return OpenReader();
        }

        /// <summary>
        /// When the query names no table, it is aimed at the view. Any other table must still
        /// supply the eleven columns SetColumnOrdinals looks up.
        /// </summary>
        public bool SelectByQuery(Query queryDefinition)
        {
            DatabaseAccessObjectFactory daoFactory = CommonFactory.CreateDataObjectFactory();
            CommandSelect = daoFactory.CreateCommand(Connection, CommandType.Text);

            if (queryDefinition.TableName.Length == 0)
            {
                // This assigns into the caller's Query, so the view name remains on that object
                // after the call.
                queryDefinition.TableName = "viewgp_schemaTriggers_SelectAll";
            }

            queryDefinition.BuildCommand(CommandSelect);

            return OpenReader();
        }

		/// <summary>
		/// Looks up triggers by owner and name through a stored procedure. Parameters are added in
		/// the same order as the method's arguments.
		/// </summary>
		public bool SelectByTriggerOwnerAndTriggerName(string TriggerOwner, string TriggerName)
		{
			DatabaseAccessObjectFactory daoFactory =
				CommonFactory.CreateDataObjectFactory();
      
			CommandSelect = daoFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_gp_schemaTriggers_SelectAll_SelectByTriggerOwnerAndTriggerName";

			// Sent as variable-length Unicode parameters with a declared size of 255.
			CommandSelect.Parameters.Add(daoFactory.CreateCommandParameter("@TriggerOwner",
				System.Data.OleDb.OleDbType.VarWChar, 255, TriggerOwner));
			CommandSelect.Parameters.Add(daoFactory.CreateCommandParameter("@TriggerName",
				System.Data.OleDb.OleDbType.VarWChar, 255, TriggerName));

			return OpenReader();
		}


		/// <summary>
		/// Null checks exist only for the string and date columns; the three flag columns have
		/// none.
		/// </summary>
		public bool IsTriggerOwnerNull()
		{
			return DataRecord.IsDBNull(m_TriggerOwnerOrdinal);
		}
		
		public bool IsTriggerNameNull()
		{
			return DataRecord.IsDBNull(m_TriggerNameOrdinal);
		}
		
		public bool IsTriggerForNull()
		{
			return DataRecord.IsDBNull(m_TriggerForOrdinal);
		}
		
		public bool IsTriggerForOwnerNull()
		{
			return DataRecord.IsDBNull(m_TriggerForOwnerOrdinal);
		}
		
		public bool IsTriggerForNameNull()
		{
			return DataRecord.IsDBNull(m_TriggerForNameOrdinal);
		}
		
		/// <summary>
		/// Must be checked before reading CreateDate, since DateTime has no null value for the
		/// getter to return.
		/// </summary>
		public bool IsCreateDateNull()
		{
			return DataRecord.IsDBNull(m_CreateDateOrdinal);
		}
		
		public bool IsTypeNull()
		{
			return DataRecord.IsDBNull(m_TypeOrdinal);
		}
		
		public bool IsSQLScriptNull()
		{
			return DataRecord.IsDBNull(m_SQLScriptOrdinal);
		}
    }
}

/*
 * Reads rows that describe user-defined functions (ID, name, owner, creation date, the encrypted,
 * deterministic and schema-bound flags, type and script) and exposes the current row as typed
 * properties. Each Select method builds a new command on the connection made in the constructor,
 * assigns it to CommandSelect and returns OpenReader's result. SetColumnOrdinals resolves every
 * column name to a position once, and the getters and null checks then index DataRecord by those
 * cached positions. Those positions are valid only after they have been set against the result
 * actually open.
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
	/// Base Class: gp_schemaUserDefinedFunctions_DataReader
	/// 
	/// Note: This class is a base class, do not put any customer business logic in here,
	/// any business logic should be added to the sub class of this class.
	/// </summary>
	public class gp_schemaUserDefinedFunctions_SelectAllDataReaderBase : StronglyTypedDataReader
	{
    
		/// <summary>
		/// Cached column positions, all 0 until SetColumnOrdinals assigns them.
		/// </summary>
		protected int	m_IDOrdinal;
		protected int	m_NameOrdinal;
		protected int	m_OwnerOrdinal;
		protected int	m_CreateDateOrdinal;
		protected int	m_EncryptedOrdinal;
		protected int	m_IsDeterministicOrdinal;
		protected int	m_IsSchemaBoundOrdinal;
		protected int	m_TypeOrdinal;
		protected int	m_SQLScriptOrdinal;

		/// <summary>
		/// Only the connection is made here. Commands are created later, one per Select call, on
		/// this same connection.
		/// </summary>
		public gp_schemaUserDefinedFunctions_SelectAllDataReaderBase()
		{
			DatabaseAccessObjectFactory daoFactory = CommonFactory.CreateDataObjectFactory();
			Connection = daoFactory.CreateConnection();
            
		}






		public int ID
		{
			get 
			{
				try 
				{
					// An int unboxing cast fails on DBNull and on any non-Int32 value, and both
					// cases end in the wrapped exception below.
					return (int) DataRecord[m_IDOrdinal];
				}
				catch (InvalidCastException ice)
				{ 
					// Rewraps with the original as the inner exception, so a type mismatch carries
					// the same DBNull message as a real null.
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ice);
				}				
			}
		}
		
		public string Name
		{
			get 
			{
				try 
				{
					return (string) DataRecord[m_NameOrdinal];
				}
				catch (InvalidCastException ice)
				{ 
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ice);
				}				
			}
		}
		
		public string Owner
		{
			get 
			{
				try 
				{
					return (string) DataRecord[m_OwnerOrdinal];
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
					return (DateTime) DataRecord[m_CreateDateOrdinal];
				}
				catch (InvalidCastException ice)
				{ 
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ice);
				}				
			}
		}
		
		public bool Encrypted
		{
			get 
			{
				// A DBNull here throws a bare InvalidCastException. This flag, like the other two,
				// has no IsEncryptedNull check.
				return (bool) DataRecord[m_EncryptedOrdinal];
				
			}
		}
		
		public bool IsDeterministic
		{
			get 
			{
				return (bool) DataRecord[m_IsDeterministicOrdinal];
				
			}
		}
		
		public bool IsSchemaBound
		{
			get 
			{
				return (bool) DataRecord[m_IsSchemaBoundOrdinal];
				
			}
		}
		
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
        /// GetOrdinal throws when a column is missing, so every source this reader opens must
        /// return all nine names listed here.
        /// </summary>
        protected override void SetColumnOrdinals()
        {
            m_IDOrdinal = DataReader.GetOrdinal("ID");
            m_NameOrdinal = DataReader.GetOrdinal("Name");
            m_OwnerOrdinal = DataReader.GetOrdinal("Owner");
            m_CreateDateOrdinal = DataReader.GetOrdinal("CreateDate");
            m_EncryptedOrdinal = DataReader.GetOrdinal("Encrypted");
            m_IsDeterministicOrdinal = DataReader.GetOrdinal("IsDeterministic");
            m_IsSchemaBoundOrdinal = DataReader.GetOrdinal("IsSchemaBound");
            m_TypeOrdinal = DataReader.GetOrdinal("Type");
            m_SQLScriptOrdinal = DataReader.GetOrdinal("SQLScript");
        }

        public bool SelectAll()
        {
            DatabaseAccessObjectFactory daoFactory =
                    CommonFactory.CreateDataObjectFactory();
            // Replaces the previous command, so each call starts fresh with no leftover
            // parameters.
            CommandSelect = daoFactory.CreateCommand(Connection, CommandType.StoredProcedure);
            CommandSelect.CommandText = "gp_gp_schemaUserDefinedFunctions_SelectAll_SelectAll";


            return OpenReader();
        }

        /// <summary>
        /// With no table named in the query, it defaults to the view. A caller-chosen table must
        /// still return the nine columns expected above.
        /// </summary>
        public bool SelectByQuery(Query queryDefinition)
        {
            DatabaseAccessObjectFactory daoFactory = CommonFactory.CreateDataObjectFactory();
            CommandSelect = daoFactory.CreateCommand(Connection, CommandType.Text);

            if (queryDefinition.TableName.Length == 0)
            {
                // This mutates the caller's Query object, so its TableName keeps this value
                // afterwards.
                queryDefinition.TableName = "viewgp_schemaUserDefinedFunctions_SelectAll";
            }

            queryDefinition.BuildCommand(CommandSelect);

            return OpenReader();
        }

		/// <summary>
		/// Selects a single function by its integer ID through a stored procedure.
		/// </summary>
		public bool SelectByID(int ID)
		{
			DatabaseAccessObjectFactory daoFactory =
				CommonFactory.CreateDataObjectFactory();
      
			CommandSelect = daoFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_gp_schemaUserDefinedFunctions_SelectAll_SelectByID";

			// An integer parameter needs no size, so this uses the factory overload without one,
			// unlike the string lookups.
			CommandSelect.Parameters.Add(daoFactory.CreateCommandParameter("@ID",
				System.Data.OleDb.OleDbType.Integer, ID));

			return OpenReader();
		}


		/// <summary>
		/// Null checks cover only the ID, string and date columns; the three flag columns have
		/// none.
		/// </summary>
		public bool IsIDNull()
		{
			return DataRecord.IsDBNull(m_IDOrdinal);
		}
		
		public bool IsNameNull()
		{
			return DataRecord.IsDBNull(m_NameOrdinal);
		}
		
		public bool IsOwnerNull()
		{
			return DataRecord.IsDBNull(m_OwnerOrdinal);
		}
		
		public bool IsCreateDateNull()
		{
			return DataRecord.IsDBNull(m_CreateDateOrdinal);
		}
		
		/// <summary>
		/// Should be called before reading Type, whose getter throws on DBNull.
		/// </summary>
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

/*
 * Reads rows that describe database tables (owner, name, ID, creation date, space used, row count
 * and script) and exposes the current row as typed properties. Each of the three Select methods
 * builds a new command on the connection created in the constructor, stores it in CommandSelect
 * and returns what OpenReader reports. SetColumnOrdinals looks up each column's position by name
 * and caches it in a field. The property getters and IsXNull checks index DataRecord with those
 * cached positions, so they are correct only after the ordinals have been set for the current
 * result.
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
	/// Base Class: gp_schemaTables_DataReader
	/// 
	/// Note: This class is a base class, do not put any customer business logic in here,
	/// any business logic should be added to the sub class of this class.
	/// </summary>
	public class gp_schemaTables_SelectAllDataReaderBase : StronglyTypedDataReader
	{
    
		/// <summary>
		/// Positions cached by SetColumnOrdinals. Until then they all hold 0, so any read before
		/// that indexes column 0.
		/// </summary>
		protected int	m_OwnerOrdinal;
		protected int	m_NameOrdinal;
		protected int	m_IDOrdinal;
		protected int	m_CreateDateOrdinal;
		protected int	m_DataSpaceUsedOrdinal;
		protected int	m_RowsOrdinal;
		protected int	m_SQLScriptOrdinal;

		/// <summary>
		/// Only the connection is made here. No command exists until a Select method runs, and
		/// every later command reuses this one connection.
		/// </summary>
		public gp_schemaTables_SelectAllDataReaderBase()
		{
			DatabaseAccessObjectFactory daoFactory = CommonFactory.CreateDataObjectFactory();
			Connection = daoFactory.CreateConnection();
            
		}






		public string Owner
		{
			get 
			{
				try 
				{
					// A DBNull cannot be cast to string, so a null Owner raises
					// InvalidCastException here. Calling IsOwnerNull first avoids it.
					return (string) DataRecord[m_OwnerOrdinal];
				}
				catch (InvalidCastException ice)
				{ 
					// Every InvalidCastException is rewrapped with the original as the inner
					// exception, including one caused by a column of another type, and all of them
					// get this DBNull message.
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
		
		public int ID
		{
			get 
			{
				try 
				{
					// Unboxing needs a boxed Int32 exactly. A value returned as bigint or smallint
					// throws here and is reported through the same DBNull message.
					return (int) DataRecord[m_IDOrdinal];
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
		
		public int DataSpaceUsed
		{
			get 
			{
				try 
				{
					return (int) DataRecord[m_DataSpaceUsedOrdinal];
				}
				catch (InvalidCastException ice)
				{ 
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ice);
				}				
			}
		}
		
		public int Rows
		{
			get 
			{
				try 
				{
					return (int) DataRecord[m_RowsOrdinal];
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
        /// GetOrdinal throws when a name is absent from the result, so every source this reader
        /// opens must return all seven of these column names.
        /// </summary>
        protected override void SetColumnOrdinals()
        {
            m_OwnerOrdinal = DataReader.GetOrdinal("Owner");
            m_NameOrdinal = DataReader.GetOrdinal("Name");
            m_IDOrdinal = DataReader.GetOrdinal("ID");
            m_CreateDateOrdinal = DataReader.GetOrdinal("CreateDate");
            m_DataSpaceUsedOrdinal = DataReader.GetOrdinal("DataSpaceUsed");
            m_RowsOrdinal = DataReader.GetOrdinal("Rows");
            m_SQLScriptOrdinal = DataReader.GetOrdinal("SQLScript");
        }

        public bool SelectAll()
        {
            DatabaseAccessObjectFactory daoFactory =
                    CommonFactory.CreateDataObjectFactory();
            // This replaces any earlier command, so only the latest Select call defines what
            // OpenReader runs.
            CommandSelect = daoFactory.CreateCommand(Connection, CommandType.StoredProcedure);
            CommandSelect.CommandText = "gp_gp_schemaTables_SelectAll_SelectAll";


            return OpenReader();
        }

        /// <summary>
        /// Builds a text command from a caller-supplied Query instead of calling a stored
        /// procedure. Whatever table the query names must still supply the seven columns that
        /// SetColumnOrdinals expects.
        /// </summary>
        public bool SelectByQuery(Query queryDefinition)
        {
            DatabaseAccessObjectFactory daoFactory = CommonFactory.CreateDataObjectFactory();
            CommandSelect = daoFactory.CreateCommand(Connection, CommandType.Text);

            if (queryDefinition.TableName.Length == 0)
            {
                // This writes into the caller's Query object, so its TableName stays set to this
                // view after the call returns.
                queryDefinition.TableName = "viewgp_schemaTables_SelectAll";
            }

            // Must come after the default table name is filled in, because BuildCommand produces
            // the command text from the query definition.
            queryDefinition.BuildCommand(CommandSelect);

            return OpenReader();
        }

		public bool SelectByOwnerAndName(string Owner, string Name)
		{
			DatabaseAccessObjectFactory daoFactory =
				CommonFactory.CreateDataObjectFactory();
      
			CommandSelect = daoFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_gp_schemaTables_SelectAll_SelectByOwnerAndName";

			// Both values are sent as variable-length Unicode parameters with a declared size of
			// 255, Owner first and then Name.
			CommandSelect.Parameters.Add(daoFactory.CreateCommandParameter("@Owner",
				System.Data.OleDb.OleDbType.VarWChar, 255, Owner));
			CommandSelect.Parameters.Add(daoFactory.CreateCommandParameter("@Name",
				System.Data.OleDb.OleDbType.VarWChar, 255, Name));

			return OpenReader();
		}


		/// <summary>
		/// This check belongs before reading a property, since the typed getters throw on null
		/// instead of returning a default value.
		/// </summary>
		public bool IsOwnerNull()
		{
			return DataRecord.IsDBNull(m_OwnerOrdinal);
		}
		
		public bool IsNameNull()
		{
			return DataRecord.IsDBNull(m_NameOrdinal);
		}
		
		public bool IsIDNull()
		{
			return DataRecord.IsDBNull(m_IDOrdinal);
		}
		
		public bool IsCreateDateNull()
		{
			return DataRecord.IsDBNull(m_CreateDateOrdinal);
		}
		
		public bool IsDataSpaceUsedNull()
		{
			return DataRecord.IsDBNull(m_DataSpaceUsedOrdinal);
		}
		
		public bool IsRowsNull()
		{
			return DataRecord.IsDBNull(m_RowsOrdinal);
		}
		
		public bool IsSQLScriptNull()
		{
			return DataRecord.IsDBNull(m_SQLScriptOrdinal);
		}
    }
}

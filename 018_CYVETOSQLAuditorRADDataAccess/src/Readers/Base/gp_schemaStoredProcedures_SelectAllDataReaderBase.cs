/*
 * Reads stored-procedure rows (ID, name, owner, creation date, encryption and startup flags, and
 * script) and exposes each column of the current row as a typed property. SelectAll, SelectByID
 * and SelectByQuery each replace CommandSelect with a new command on the instance's connection and
 * return OpenReader's result. SetColumnOrdinals resolves the seven column positions by name, and
 * the getters index the current DataRecord with them. The string, int and DateTime getters turn a
 * DBNull cast failure into StrongTypingException, and the two flag getters do not.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	using System;
	using System.Data;
	using System.Data.OleDb;
	using global::RAD.AppFramework.Data;
	using global::RAD.AppFramework.QueryObjects;
	using CYVETO.SQLAuditor.RAD.Common;

	public class gp_schemaStoredProcedures_SelectAllDataReaderBase : StronglyTypedDataReader
	{
		protected int m_IDOrdinal;
		protected int m_NameOrdinal;
		protected int m_OwnerOrdinal;
		protected int m_CreateDateOrdinal;
		protected int m_EncryptedOrdinal;
		protected int m_StartUpOrdinal;
		protected int m_SQLScriptOrdinal;		
		
		public gp_schemaStoredProcedures_SelectAllDataReaderBase() : base()
		{
			// The connection is created once per reader, and each later Select call reuses it with
			// a fresh command.
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();

			this.Connection = factory.CreateConnection();
		}

		public int ID
		{
			get
			{
				try
				{
					// Unboxing needs the column to hold exactly an Int32; a DBNull value lands in
					// the catch and is rethrown as StrongTypingException.
					return (int) this.DataRecord[m_IDOrdinal];
				}
				catch(InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		public string Name
		{
			get{
				try
				{
					return (string) this.DataRecord[m_NameOrdinal];
				}
				catch(InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		public string Owner
		{
			get{
				try
				{
					return (string) this.DataRecord[m_OwnerOrdinal];
				}
				catch(InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		public DateTime CreateDate
		{
			get{
				try
				{
					return (DateTime) this.DataRecord[m_CreateDateOrdinal];
				}
				catch(InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		public bool Encrypted
		{
			get
			{
				// Not wrapped and without an IsEncryptedNull method, so a DBNull here surfaces as
				// a plain InvalidCastException; StartUp below behaves the same way.
				return (bool) this.DataRecord[m_EncryptedOrdinal];
			}
		}

		public bool StartUp
		{
			get
			{
				return (bool) this.DataRecord[m_StartUpOrdinal];
			}
		}

		public string SQLScript
		{
			get{
				try
				{
					return (string) this.DataRecord[m_SQLScriptOrdinal];
				}
				catch(InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
		/// <summary>
		/// Positions are resolved by name for all seven columns; a result set missing any one of
		/// them makes GetOrdinal throw.
		/// </summary>
		protected override void SetColumnOrdinals()
		{
			m_IDOrdinal = DataReader.GetOrdinal("ID");
			m_NameOrdinal = DataReader.GetOrdinal("Name");
			m_OwnerOrdinal = DataReader.GetOrdinal("Owner");
			m_CreateDateOrdinal = DataReader.GetOrdinal("CreateDate");
			m_EncryptedOrdinal = DataReader.GetOrdinal("Encrypted");
			m_StartUpOrdinal = DataReader.GetOrdinal("StartUp");
			m_SQLScriptOrdinal = DataReader.GetOrdinal("SQLScript");
		}       

		public bool SelectAll()
		{
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();			

			// Stored-procedure call with no parameters; OpenReader's return value is passed
			// straight back to the caller.
			CommandSelect = factory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_gp_schemaStoredProcedures_SelectAll_SelectAll";

			return OpenReader();
		}
        
		public bool SelectByQuery(Query queryDefinition)
		{
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();			
			
			CommandSelect = factory.CreateCommand(Connection, CommandType.Text);        

			// An empty TableName is replaced with the default view name on the caller's own Query
			// object before BuildCommand writes the SQL text into CommandSelect.
			if (queryDefinition.TableName.Length == 0) queryDefinition.TableName = "viewgp_schemaStoredProcedures_SelectAll";

			queryDefinition.BuildCommand(CommandSelect);

			return OpenReader();
		}
		public bool SelectByID(int ID)
		{
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();			

			CommandSelect = factory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_gp_schemaStoredProcedures_SelectAll_SelectByID";			
			// ID is sent as an OleDb Integer parameter without a size, since an Integer has a
			// fixed width.
			CommandSelect.Parameters.Add (factory.CreateCommandParameter("@ID",OleDbType.Integer ,ID));
			return OpenReader();
		}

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
		public bool IsSQLScriptNull()
		{
			return DataRecord.IsDBNull(m_SQLScriptOrdinal);
		}
	}
}

/*
 * Reads user-defined function rows (ID, name, owner, creation date, three flags, type and script)
 * and exposes each column of the current row as a typed property. SelectAll, SelectByID and
 * SelectByQuery each build a new CommandSelect on the connection created in the constructor and
 * return OpenReader's result. SetColumnOrdinals stores the nine column positions by name, and the
 * getters read DataRecord through them. The string, int and DateTime getters wrap a DBNull cast
 * failure in StrongTypingException. The three bool flags are cast without that wrapping.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	using System;
	using System.Data;
	using System.Data.OleDb;
	using global::RAD.AppFramework.Data;
	using global::RAD.AppFramework.QueryObjects;
	using CYVETO.SQLAuditor.RAD.Common;

	public class schemaUserDefinedFunctionsDataReaderBase : StronglyTypedDataReader
	{
		/// <summary>
		/// Positions stay 0 until SetColumnOrdinals fills them from the open reader.
		/// </summary>
		protected int m_IDOrdinal;
		protected int m_NameOrdinal;
		protected int m_OwnerOrdinal;
		protected int m_CreateDateOrdinal;
		protected int m_EncryptedOrdinal;
		protected int m_IsDeterministicOrdinal;
		protected int m_IsSchemaBoundOrdinal;
		protected int m_TypeOrdinal;
		protected int m_SQLScriptOrdinal;		
		
		public schemaUserDefinedFunctionsDataReaderBase() : base()
		{
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();

			this.Connection = factory.CreateConnection();
		}

		public int ID
		{
			get
			{
				try
				{
					// The ID must be a boxed Int32; DBNull fails the unboxing and is rethrown as
					// StrongTypingException.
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

		/// <summary>
		/// Encrypted, IsDeterministic and IsSchemaBound are unboxed with no catch and have no
		/// Is...Null method, so a DBNull in any of them throws an unwrapped InvalidCastException.
		/// </summary>
		public bool Encrypted
		{
			get
			{
				return (bool) this.DataRecord[m_EncryptedOrdinal];
			}
		}

		public bool IsDeterministic
		{
			get
			{
				return (bool) this.DataRecord[m_IsDeterministicOrdinal];
			}
		}

		public bool IsSchemaBound
		{
			get
			{
				return (bool) this.DataRecord[m_IsSchemaBoundOrdinal];
			}
		}

		public string Type
		{
			get{
				try
				{
					// A DBNull Type is reported as StrongTypingException; IsTypeNull avoids the
					// throw.
					return (string) this.DataRecord[m_TypeOrdinal];
				}
				catch(InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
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
		protected override void SetColumnOrdinals()
		{
			// All nine columns are matched by name, and a result missing any of them makes
			// GetOrdinal throw.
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
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();			

			CommandSelect = factory.CreateCommand(Connection, CommandType.StoredProcedure);
			// Parameterless procedure call; the result of OpenReader is returned unchanged.
			CommandSelect.CommandText = "gp_schemaUserDefinedFunctions_SelectAll";

			return OpenReader();
		}
        
		public bool SelectByQuery(Query queryDefinition)
		{
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();			
			
			CommandSelect = factory.CreateCommand(Connection, CommandType.Text);        

			// An empty TableName gets the default view name, and the change stays on the caller's
			// Query object after the call.
			if (queryDefinition.TableName.Length == 0) queryDefinition.TableName = "viewschemaUserDefinedFunctions";

			queryDefinition.BuildCommand(CommandSelect);

			return OpenReader();
		}
		public bool SelectByID(int ID)
		{
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();			

			CommandSelect = factory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_schemaUserDefinedFunctions_SelectByID";			
			// The ID is bound as an OleDb Integer parameter before the procedure runs.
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

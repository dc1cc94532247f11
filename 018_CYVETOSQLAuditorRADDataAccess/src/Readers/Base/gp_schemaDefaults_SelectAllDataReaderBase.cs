/*
 * Reads rows of schema-default definitions (name, owner, creation date, text and script) and
 * exposes each column of the current row as a typed property. A caller first runs SelectAll,
 * SelectByNameAndOwner or SelectByQuery. Each of these builds CommandSelect on the Connection made
 * in the constructor and returns what OpenReader returns. SetColumnOrdinals maps each column name
 * to its position, and every getter reads the current DataRecord through those stored positions.
 * Nullable columns should be tested with the matching Is...Null method first, because the getters
 * throw on DBNull.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	using System;
	using System.Data;
	using System.Data.OleDb;
	using global::RAD.AppFramework.Data;
	using global::RAD.AppFramework.QueryObjects;
	using CYVETO.SQLAuditor.RAD.Common;

	public class gp_schemaDefaults_SelectAllDataReaderBase : StronglyTypedDataReader
	{
		/// <summary>
		/// Column positions filled by SetColumnOrdinals; until it runs they hold 0, the int
		/// default.
		/// </summary>
		protected int m_NameOrdinal;
		protected int m_OwnerOrdinal;
		protected int m_CreateDateOrdinal;
		protected int m_TextOrdinal;
		protected int m_SQLScriptOrdinal;		
		
		public gp_schemaDefaults_SelectAllDataReaderBase() : base()
		{
			// Each instance gets its own connection from the factory, and every Select method
			// below builds its command against that one connection.
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();

			this.Connection = factory.CreateConnection();
		}

		public string Name
		{
			get{
				try
				{
					// Casting DBNull to string throws InvalidCastException, which is rethrown as
					// StrongTypingException with the original kept as the inner exception; call
					// IsNameNull first to avoid it.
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

		public string Text
		{
			get{
				try
				{
					return (string) this.DataRecord[m_TextOrdinal];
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
			// Lookup is by column name, so the column order in the result does not matter, but a
			// result without one of these five columns makes GetOrdinal throw.
			m_NameOrdinal = DataReader.GetOrdinal("Name");
			m_OwnerOrdinal = DataReader.GetOrdinal("Owner");
			m_CreateDateOrdinal = DataReader.GetOrdinal("CreateDate");
			m_TextOrdinal = DataReader.GetOrdinal("Text");
			m_SQLScriptOrdinal = DataReader.GetOrdinal("SQLScript");
		}       

		public bool SelectAll()
		{
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();			

			CommandSelect = factory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_gp_schemaDefaults_SelectAll_SelectAll";

			return OpenReader();
		}
        
		public bool SelectByQuery(Query queryDefinition)
		{
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();			
			
			CommandSelect = factory.CreateCommand(Connection, CommandType.Text);        

			// A blank TableName falls back to the default view. The assignment changes the
			// caller's Query object, so the default stays set if that object is reused. A null
			// TableName throws a NullReferenceException here.
			if (queryDefinition.TableName.Length == 0) queryDefinition.TableName = "viewgp_schemaDefaults_SelectAll";

			queryDefinition.BuildCommand(CommandSelect);

			return OpenReader();
		}
		public bool SelectByNameAndOwner(string Name,string Owner)
		{
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();			

			CommandSelect = factory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_gp_schemaDefaults_SelectAll_SelectByNameAndOwner";			
			CommandSelect.Parameters.Add (factory.CreateCommandParameter("@Name",OleDbType.VarWChar ,255,Name));
			CommandSelect.Parameters.Add (factory.CreateCommandParameter("@Owner",OleDbType.VarWChar ,255,Owner));
			return OpenReader();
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
		public bool IsTextNull()
		{
			return DataRecord.IsDBNull(m_TextOrdinal);
		}		
		public bool IsSQLScriptNull()
		{
			return DataRecord.IsDBNull(m_SQLScriptOrdinal);
		}
	}
}

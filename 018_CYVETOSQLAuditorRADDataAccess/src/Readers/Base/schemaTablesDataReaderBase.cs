/*
 * Reads table metadata rows (owner, name, id, creation time, space used, row count and script
 * text) through three ways of selecting: a fixed stored procedure, a caller-built text query
 * against a default view, or a stored procedure keyed by owner and name. Every select builds a new
 * CommandSelect on the connection created in the constructor and then opens the reader.
 * SetColumnOrdinals caches the seven column positions by name. The typed getters read the current
 * row through those positions and turn a failed cast into StrongTypingException.
 */
using System;
using System.Data;
using System.Data.SqlTypes;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base {

	public class schemaTablesDataReaderBase : StronglyTypedDataReader
	{
	
		/// <summary>
		/// Cached column positions. They are valid only after SetColumnOrdinals has run for the
		/// open result set and are 0 before that.
		/// </summary>
		protected int m_OwnerOrdinal;
		protected int m_NameOrdinal;
		protected int m_IDOrdinal;
		protected int m_CreateDateOrdinal;
		protected int m_DataSpaceUsedOrdinal;
		protected int m_RowsOrdinal;
		protected int m_SQLScriptOrdinal;



		public schemaTablesDataReaderBase() : base() 
		{
			DatabaseAccessObjectFactory aobjFactory = CommonFactory.CreateDataObjectFactory();
			Connection = aobjFactory.CreateConnection();

		}	


		public string Owner 
		{
			get
			{

				try
				{
					return (string) DataRecord[m_OwnerOrdinal];
				}	
				catch(System.InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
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
				catch(System.InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}

			}
		}

		public int ID 
		{
			get
			{

				try
				{
					return (int) DataRecord[m_IDOrdinal];
				}	
				catch(System.InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}

			}
		}

		public DateTime CreateDate 
		{
			get
			{

				try
				{
					// Unboxing requires a DateTime value. DBNull, or any other type, makes this
					// cast throw InvalidCastException, which is rethrown as StrongTypingException,
					// so callers should check IsCreateDateNull first.
					return (DateTime) DataRecord[m_CreateDateOrdinal];
				}	
				catch(System.InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}

			}
		}

		public int DataSpaceUsed 
		{
			get
			{

				try
				{
					// Read as Int32. A value that arrives as any other numeric type fails the
					// unbox and is reported with the DBNull message.
					return (int) DataRecord[m_DataSpaceUsedOrdinal];
				}	
				catch(System.InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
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
				catch(System.InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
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
				catch(System.InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}

			}
		}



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

			DatabaseAccessObjectFactory aobjFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = aobjFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_schemaTables_SelectAll"; 

			return OpenReader();

		}

		public bool SelectByQuery(Query queryDefinition)
		{
			DatabaseAccessObjectFactory aobjFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = aobjFactory.CreateCommand(Connection, CommandType.Text);


			// An empty TableName is defaulted to the view name on the caller's Query object
			// itself.
			if (queryDefinition.TableName.Length == 0)
			queryDefinition.TableName = "viewschemaTables";


			queryDefinition.BuildCommand(CommandSelect);


			return OpenReader();

		}

		/// <summary>
		/// Owner and Name are sent as parameters to the keyed stored procedure rather than spliced
		/// into SQL text. Both are declared as VarWChar with size 255 and passed through unchanged.
		/// </summary>
		public bool SelectByOwnerAndName(string Owner,  string Name) 
		{
	
			DatabaseAccessObjectFactory aobjFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = aobjFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_schemaTables_SelectByOwnerAndName";
			// The parameters are added in procedure order, @Owner and then @Name.
			CommandSelect.Parameters.Add(aobjFactory.CreateCommandParameter("@Owner", System.Data.OleDb.OleDbType.VarWChar, 255, Owner)); 
			CommandSelect.Parameters.Add(aobjFactory.CreateCommandParameter("@Name", System.Data.OleDb.OleDbType.VarWChar, 255, Name)); 

			return OpenReader();

		}
		/// <summary>
		/// All seven columns have a null check here, including ID, because none of them is a bool.
		/// Call the matching check before a getter to avoid StrongTypingException on DBNull.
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

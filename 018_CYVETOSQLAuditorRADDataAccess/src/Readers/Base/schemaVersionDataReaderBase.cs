#pragma warning disable 1591

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	
	
	using System;
	using System.Data;
	using System.Data.OleDb;
	using System.Data.SqlTypes;
	using global::RAD.AppFramework.QueryObjects;
	using global::RAD.AppFramework.Data;
	using CYVETO.SQLAuditor.RAD.Common;
	
	/// <summary>
	/// The <see cref="schemaVersionDataReaderBase"/> class is a StronglyTypedDataReader
	/// for the schemaVersion table.
	/// </summary>
	public class schemaVersionDataReaderBase : StronglyTypedDataReader
	{
		/// <summary>
		/// Filled by SetColumnOrdinals once a reader is open; before that both hold zero.
		/// </summary>
		protected int m_idOrdinal;
		protected int m_schema_verOrdinal;

		/// <summary>
		/// Default Class Constructor.
		/// <see cref="global::RAD.AppFramework.Data.DatabaseAccessObjectFactory.CreateConnection"/> method
		/// which will create a database Connection object 
		/// </summary>
		public schemaVersionDataReaderBase() : base(){
			// This connection is the one every select method attaches its command to.
			DatabaseAccessObjectFactory _databaseAccessFactory = 
				CommonFactory.CreateDataObjectFactory();

			Connection = _databaseAccessFactory.CreateConnection();
		}

		/// <summary>
		/// This method retrieves the id value of current row.
		/// </summary>
		public int id{
			get{
				try{
					// A DBNull id fails the unbox and is reported as StrongTypingException;
					// IsidNull lets callers test first.
					return ((int)(DataRecord[m_idOrdinal]));
				}
				catch(System.InvalidCastException _ex){
					throw new StrongTypingException("Cannot get value because it is DBNull.", _ex);
				}
			}
		}

		/// <summary>
		/// This method retrieves the schema_ver value of current row.
		/// </summary>
		public int schema_ver{
			get{
				try{
					return ((int)(DataRecord[m_schema_verOrdinal]));
				}
				catch(System.InvalidCastException _ex){
					throw new StrongTypingException("Cannot get value because it is DBNull.", _ex);
				}
			}
		}

		/// <summary>
		/// This method will set all the column ordinals according to the data schema. 
		/// </summary>
		protected override void SetColumnOrdinals()
		{
			m_idOrdinal = DataReader.GetOrdinal("id");
			m_schema_verOrdinal = DataReader.GetOrdinal("schema_ver");
		}

		/// <summary>
		/// This method is used to select all rows from the schemaVersion table.
		/// </summary>
		/// <returns>
		/// An open DataReader with the query results.
		/// </returns>
		public bool SelectAll(){
			DatabaseAccessObjectFactory _databaseAccessFactory = 
				CommonFactory.CreateDataObjectFactory();
			CommandSelect = _databaseAccessFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_schemaVersion_SelectAll";

			return OpenReader();
		}
		
		/// <summary>
		/// This method is used to run a user-defined query on the schemaVersion table.
		/// </summary>
		/// <returns>
		/// An open DataReader with the query results.
		/// </returns>
		public bool SelectByQuery(Query queryDefinition){
			DatabaseAccessObjectFactory _databaseAccessFactory = 
				CommonFactory.CreateDataObjectFactory();
			CommandSelect = _databaseAccessFactory.CreateCommand(Connection, CommandType.Text);

			// A null TableName throws here; an empty one defaults to the version view.
			if (queryDefinition.TableName.Length == 0){
				queryDefinition.TableName = "viewschemaVersion";
			}

			// Whatever query is built must return both id and schema_ver, or SetColumnOrdinals
			// fails on opening.
			queryDefinition.BuildCommand(CommandSelect);

			return OpenReader();
		}
		
		/// <summary>
		/// This method is used to select all rows from the schemaVersion table based on the idAndschema_ver key.
		/// </summary>
		/// <returns>
		/// An open DataReader with the query results.
		/// </returns>
		public bool SelectByidAndschema_ver(int id, int schema_ver){
			DatabaseAccessObjectFactory _databaseAccessFactory = 
				CommonFactory.CreateDataObjectFactory();
			CommandSelect = _databaseAccessFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_schemaVersion_SelectByidAndschema_ver";
			// Parameters go in declaration order, which matters because OLE DB binds parameters by
			// position rather than by name.
			CommandSelect.Parameters.Add(_databaseAccessFactory.CreateCommandParameter("@id", OleDbType.Integer, id));
			// The second positional parameter; the stored procedure must declare schema_ver after
			// id to receive it.
			CommandSelect.Parameters.Add(_databaseAccessFactory.CreateCommandParameter("@schema_ver", OleDbType.Integer, schema_ver));
			return OpenReader();
		}

		/// <summary>
		/// This method checks for null values in the table.
		/// </summary>
		public bool IsidNull(){
			return DataRecord.IsDBNull(m_idOrdinal);
		}

		/// <summary>
		/// This method checks for null values in the table.
		/// </summary>
		public bool Isschema_verNull(){
			return DataRecord.IsDBNull(m_schema_verOrdinal);
		}
	}
}

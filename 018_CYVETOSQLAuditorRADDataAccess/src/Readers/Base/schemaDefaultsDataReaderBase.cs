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
	/// The <see cref="schemaDefaultsDataReaderBase"/> class is a StronglyTypedDataReader
	/// for the schemaDefaults view.
	/// </summary>
	public class schemaDefaultsDataReaderBase : StronglyTypedDataReader
	{
		/// <summary>
		/// Set by SetColumnOrdinals after a reader is opened.
		/// </summary>
		protected int m_NameOrdinal;
		protected int m_OwnerOrdinal;
		protected int m_CreateDateOrdinal;
		protected int m_TextOrdinal;
		protected int m_SQLScriptOrdinal;

		/// <summary>
		/// Default Class Constructor.
		/// <see cref="global::RAD.AppFramework.Data.DatabaseAccessObjectFactory.CreateConnection"/> method
		/// which will create a database Connection object 
		/// </summary>
		public schemaDefaultsDataReaderBase() : base(){
			// The connection made here is used by every select on this reader.
			DatabaseAccessObjectFactory _databaseAccessFactory = 
				CommonFactory.CreateDataObjectFactory();

			Connection = _databaseAccessFactory.CreateConnection();
		}

		/// <summary>
		/// This method retrieves the Name value of current row.
		/// </summary>
		public string Name{
			get{
				try{
					return ((string)(DataRecord[m_NameOrdinal]));
				}
				catch(System.InvalidCastException _ex){
					throw new StrongTypingException("Cannot get value because it is DBNull.", _ex);
				}
			}
		}

		/// <summary>
		/// This method retrieves the Owner value of current row.
		/// </summary>
		public string Owner{
			get{
				try{
					return ((string)(DataRecord[m_OwnerOrdinal]));
				}
				catch(System.InvalidCastException _ex){
					throw new StrongTypingException("Cannot get value because it is DBNull.", _ex);
				}
			}
		}

		/// <summary>
		/// This method retrieves the CreateDate value of current row.
		/// </summary>
		public DateTime CreateDate{
			get{
				try{
					// A DBNull date fails the unbox and is reported as StrongTypingException;
					// check IsCreateDateNull first.
					return ((DateTime)(DataRecord[m_CreateDateOrdinal]));
				}
				catch(System.InvalidCastException _ex){
					throw new StrongTypingException("Cannot get value because it is DBNull.", _ex);
				}
			}
		}

		/// <summary>
		/// This method retrieves the Text value of current row.
		/// </summary>
		public string Text{
			get{
				try{
					return ((string)(DataRecord[m_TextOrdinal]));
				}
				catch(System.InvalidCastException _ex){
					throw new StrongTypingException("Cannot get value because it is DBNull.", _ex);
				}
			}
		}

		/// <summary>
		/// This method retrieves the SQLScript value of current row.
		/// </summary>
		public string SQLScript{
			get{
				try{
					return ((string)(DataRecord[m_SQLScriptOrdinal]));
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
			// Every one of these columns must be present in the result or GetOrdinal throws when
			// the reader opens.
			m_NameOrdinal = DataReader.GetOrdinal("Name");
			m_OwnerOrdinal = DataReader.GetOrdinal("Owner");
			m_CreateDateOrdinal = DataReader.GetOrdinal("CreateDate");
			m_TextOrdinal = DataReader.GetOrdinal("Text");
			m_SQLScriptOrdinal = DataReader.GetOrdinal("SQLScript");
		}

		/// <summary>
		/// This method is used to select all rows from the schemaDefaults table.
		/// </summary>
		/// <returns>
		/// An open DataReader with the query results.
		/// </returns>
		public bool SelectAll(){
			DatabaseAccessObjectFactory _databaseAccessFactory = 
				CommonFactory.CreateDataObjectFactory();
			CommandSelect = _databaseAccessFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_schemaDefaults_SelectAll";

			return OpenReader();
		}
		
		/// <summary>
		/// This method is used to run a user-defined query on the schemaDefaults table.
		/// </summary>
		/// <returns>
		/// An open DataReader with the query results.
		/// </returns>
		public bool SelectByQuery(Query queryDefinition){
			DatabaseAccessObjectFactory _databaseAccessFactory = 
				CommonFactory.CreateDataObjectFactory();
			CommandSelect = _databaseAccessFactory.CreateCommand(Connection, CommandType.Text);

			// A null TableName throws here; an empty one becomes the defaults view.
			if (queryDefinition.TableName.Length == 0){
				queryDefinition.TableName = "viewschemaDefaults";
			}

			queryDefinition.BuildCommand(CommandSelect);

			return OpenReader();
		}
		
		/// <summary>
		/// This method is used to select all rows from the schemaDefaults table based on the NameAndOwner key.
		/// </summary>
		/// <returns>
		/// An open DataReader with the query results.
		/// </returns>
		public bool SelectByNameAndOwner(string Name, string Owner){
			DatabaseAccessObjectFactory _databaseAccessFactory = 
				CommonFactory.CreateDataObjectFactory();
			CommandSelect = _databaseAccessFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_schemaDefaults_SelectByNameAndOwner";
			// Name and Owner are bound by position as VarWChar of up to 255 characters; their
			// order must match the stored procedure.
			CommandSelect.Parameters.Add(_databaseAccessFactory.CreateCommandParameter("@Name", OleDbType.VarWChar, 255, Name));
			CommandSelect.Parameters.Add(_databaseAccessFactory.CreateCommandParameter("@Owner", OleDbType.VarWChar, 255, Owner));
			return OpenReader();
		}

		/// <summary>
		/// This method checks for null values in the table.
		/// </summary>
		public bool IsNameNull(){
			return DataRecord.IsDBNull(m_NameOrdinal);
		}

		/// <summary>
		/// This method checks for null values in the table.
		/// </summary>
		public bool IsOwnerNull(){
			return DataRecord.IsDBNull(m_OwnerOrdinal);
		}

		/// <summary>
		/// This method checks for null values in the table.
		/// </summary>
		public bool IsCreateDateNull(){
			return DataRecord.IsDBNull(m_CreateDateOrdinal);
		}

		/// <summary>
		/// This method checks for null values in the table.
		/// </summary>
		public bool IsTextNull(){
			return DataRecord.IsDBNull(m_TextOrdinal);
		}

		/// <summary>
		/// This method checks for null values in the table.
		/// </summary>
		public bool IsSQLScriptNull(){
			return DataRecord.IsDBNull(m_SQLScriptOrdinal);
		}
	}
}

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
	/// The <see cref="qryValidateUserDataTypeNameDataReaderBase"/> class is a StronglyTypedDataReader
	/// for the qryValidateUserDataTypeName view.
	/// </summary>
	public class qryValidateUserDataTypeNameDataReaderBase : StronglyTypedDataReader
	{
		/// <summary>
		/// Both ordinals are set when a reader opens and stay zero before that.
		/// </summary>
		protected int m_NameOrdinal;
		protected int m_SummaryOrdinal;

		/// <summary>
		/// Default Class Constructor.
		/// <see cref="global::RAD.AppFramework.Data.DatabaseAccessObjectFactory.CreateConnection"/> method
		/// which will create a database Connection object 
		/// </summary>
		public qryValidateUserDataTypeNameDataReaderBase() : base(){
			// The connection made here is kept for the select methods.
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
					// A DBNull name is reported as StrongTypingException; IsNameNull tests for it
					// first.
					return ((string)(DataRecord[m_NameOrdinal]));
				}
				catch(System.InvalidCastException _ex){
					throw new StrongTypingException("Cannot get value because it is DBNull.", _ex);
				}
			}
		}

		/// <summary>
		/// This method retrieves the Summary value of current row.
		/// </summary>
		public string Summary{
			get{
				try{
					return ((string)(DataRecord[m_SummaryOrdinal]));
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
			// Both Name and Summary must be in the result, including the result of a user query.
			m_NameOrdinal = DataReader.GetOrdinal("Name");
			m_SummaryOrdinal = DataReader.GetOrdinal("Summary");
		}

		/// <summary>
		/// This method is used to select all rows from the qryValidateUserDataTypeName table.
		/// </summary>
		/// <returns>
		/// An open DataReader with the query results.
		/// </returns>
		public bool SelectAll(){
			DatabaseAccessObjectFactory _databaseAccessFactory = 
				CommonFactory.CreateDataObjectFactory();
			CommandSelect = _databaseAccessFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_qryValidateUserDataTypeName_SelectAll";

			return OpenReader();
		}
		
		/// <summary>
		/// This method is used to run a user-defined query on the qryValidateUserDataTypeName table.
		/// </summary>
		/// <returns>
		/// An open DataReader with the query results.
		/// </returns>
		public bool SelectByQuery(Query queryDefinition){
			DatabaseAccessObjectFactory _databaseAccessFactory = 
				CommonFactory.CreateDataObjectFactory();
			CommandSelect = _databaseAccessFactory.CreateCommand(Connection, CommandType.Text);

			// A null TableName throws on Length; an empty one is replaced by the validation view
			// name.
			if (queryDefinition.TableName.Length == 0){
				queryDefinition.TableName = "viewqryValidateUserDataTypeName";
			}

			// The built text command must return both Name and Summary for the ordinals to
			// resolve.
			queryDefinition.BuildCommand(CommandSelect);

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
		public bool IsSummaryNull(){
			return DataRecord.IsDBNull(m_SummaryOrdinal);
		}
	}
}

/*
 * Reads a single result set with two string columns, Name and Summary, from either a fixed stored
 * procedure or a caller-built text query against a default view, and exposes the current row
 * through typed properties. The constructor creates the connection. A Select method then installs
 * a new CommandSelect on that connection and opens the reader. The getters read through column
 * positions cached in SetColumnOrdinals.
 */
using System;
using System.Data;
using System.Data.SqlTypes;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base {

	public class qryValidateStoredProcedureNameDataReaderBase : StronglyTypedDataReader
	{
	
		/// <summary>
		/// Column positions in the current result set. Until SetColumnOrdinals assigns them they
		/// hold the int default 0, so a getter read before that would return the first column.
		/// </summary>
		protected int m_NameOrdinal;
		protected int m_SummaryOrdinal;



		public qryValidateStoredProcedureNameDataReaderBase() : base() 
		{
			DatabaseAccessObjectFactory aobjFactory = CommonFactory.CreateDataObjectFactory();
			Connection = aobjFactory.CreateConnection();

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

		public string Summary 
		{
			get
			{

				try
				{
					return (string) DataRecord[m_SummaryOrdinal];
				}	
				catch(System.InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}

			}
		}



		protected override void SetColumnOrdinals()
		{
			m_NameOrdinal = DataReader.GetOrdinal("Name");
			m_SummaryOrdinal = DataReader.GetOrdinal("Summary");
		}

		public bool SelectAll()
		{

			DatabaseAccessObjectFactory aobjFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = aobjFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_qryValidateStoredProcedureName_SelectAll"; 

			return OpenReader();

		}

		public bool SelectByQuery(Query queryDefinition)
		{
			DatabaseAccessObjectFactory aobjFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = aobjFactory.CreateCommand(Connection, CommandType.Text);


			// An empty TableName is replaced with the default view name. The assignment is made on
			// the caller's Query object, so the name stays set if that object is reused.
			if (queryDefinition.TableName.Length == 0)
			queryDefinition.TableName = "viewqryValidateStoredProcedureName";


			queryDefinition.BuildCommand(CommandSelect);


			return OpenReader();

		}
		public bool IsNameNull()
		{
			return DataRecord.IsDBNull(m_NameOrdinal);
		}

		public bool IsSummaryNull()
		{
			return DataRecord.IsDBNull(m_SummaryOrdinal);
		}


	}
}

/*
 * Reads rows holding a name and a summary string through a strongly typed reader. The connection
 * comes from the constructor, and SelectAll or SelectByQuery sets CommandSelect on it before
 * OpenReader runs. SetColumnOrdinals resolves both positions by name. The two string getters cast
 * the current record's values and turn a DBNull into StrongTypingException, so IsNameNull and
 * IsSummaryNull are checked first.
 */
using System;
using System.Data;
using System.Data.OleDb;
using System.Data.SqlClient;
using System.Data.Sql;
using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.DataAccess;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	public class qryValidateUserDefinedFunctionNameDataReaderBase : StronglyTypedDataReader
	{
		protected int m_NameOrdinal;
		protected int m_SummaryOrdinal;
		

		public qryValidateUserDefinedFunctionNameDataReaderBase() : base()
		{
			
			DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
			Connection = objFactory.CreateConnection();
		}


		public string Name
		{
			get
			{
				// A DBNull or a non-string value fails the cast, and the error is rewrapped as
				// StrongTypingException.
				try { return (string) DataRecord[m_NameOrdinal]; }
				catch (InvalidCastException ex) { throw new StrongTypingException("Cannot get value because it is DBNull.", ex); }
			}
		}

		public string Summary
		{
			get
			{
				try { return (string) DataRecord[m_SummaryOrdinal]; }
				catch (InvalidCastException ex) { throw new StrongTypingException("Cannot get value because it is DBNull.", ex); }
			}
		}

		
		protected override void SetColumnOrdinals()
		{
			// Lookup uses the literal column names Name and Summary, so a query built through
			// SelectByQuery must return columns with exactly these names.
			m_NameOrdinal = DataReader.GetOrdinal("Name");
			m_SummaryOrdinal = DataReader.GetOrdinal("Summary");
		}
		
		public bool SelectAll()
		{
			DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = objFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_qryValidateUserDefinedFunctionName_SelectAll";

			return OpenReader();
		}

		public bool SelectByQuery(Query queryDefinition)
		{
			DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = objFactory.CreateCommand(Connection, CommandType.Text);
			// A caller-set TableName wins, and only an empty one is replaced by the default view
			// before BuildCommand.
			if (queryDefinition.TableName.Length == 0) {
				queryDefinition.TableName = "viewqryValidateUserDefinedFunctionName";
			}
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

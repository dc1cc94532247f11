/*
 * Reads rows holding a constraint name and a summary string through a strongly typed reader. A
 * Select method sets CommandSelect on the connection made in the constructor and opens the reader.
 * SetColumnOrdinals resolves both column positions by name. The two string getters read the
 * current record at those positions and raise StrongTypingException on DBNull unless the caller
 * checked IsConstraintNameNull or IsSummaryNull first.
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
	public class qryValidateConstraintNameDataReaderBase : StronglyTypedDataReader
	{
		protected int m_ConstraintNameOrdinal;
		protected int m_SummaryOrdinal;
		

		public qryValidateConstraintNameDataReaderBase() : base()
		{
			
			DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
			Connection = objFactory.CreateConnection();
		}


		public string ConstraintName
		{
			get
			{
				// A DBNull or a non-string value fails this cast, and the resulting
				// InvalidCastException is rewrapped as StrongTypingException.
				try { return (string) DataRecord[m_ConstraintNameOrdinal]; }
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
			// Both names must appear in whatever the procedure or the view returns, because
			// SelectByQuery can point at another TableName.
			m_ConstraintNameOrdinal = DataReader.GetOrdinal("ConstraintName");
			m_SummaryOrdinal = DataReader.GetOrdinal("Summary");
		}
		
		public bool SelectAll()
		{
			DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = objFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_qryValidateConstraintName_SelectAll";

			return OpenReader();
		}

		public bool SelectByQuery(Query queryDefinition)
		{
			DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = objFactory.CreateCommand(Connection, CommandType.Text);
			// The default view applies only when the caller left TableName empty, and a caller-set
			// name is passed to BuildCommand unchanged.
			if (queryDefinition.TableName.Length == 0) {
				queryDefinition.TableName = "viewqryValidateConstraintName";
			}
			queryDefinition.BuildCommand(CommandSelect);

			return OpenReader();
		}

		
		public bool IsConstraintNameNull()
		{
			return DataRecord.IsDBNull(m_ConstraintNameOrdinal);
		}

		public bool IsSummaryNull()
		{
			return DataRecord.IsDBNull(m_SummaryOrdinal);
		}
	}
}

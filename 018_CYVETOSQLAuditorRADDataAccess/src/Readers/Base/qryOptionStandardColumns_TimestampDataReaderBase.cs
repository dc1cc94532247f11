/*
 * Reads a one-column result of column names through SelectAll or SelectByQuery, both of which set
 * CommandSelect on the instance's connection and return OpenReader's result, and exposes
 * ColumnName for the current row through the position found by SetColumnOrdinals.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	using System;
	using System.Data;
	using System.Data.OleDb;
	using global::RAD.AppFramework.Data;
	using global::RAD.AppFramework.QueryObjects;
	using CYVETO.SQLAuditor.RAD.Common;

	public class qryOptionStandardColumns_TimestampDataReaderBase : StronglyTypedDataReader
	{
		protected int m_ColumnNameOrdinal;
		
		public qryOptionStandardColumns_TimestampDataReaderBase() : base()
		{
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();

			this.Connection = factory.CreateConnection();
		}

		public string ColumnName
		{
			get
			{
				try
				{
					// A DBNull ColumnName fails this cast and is rethrown as
					// StrongTypingException; IsColumnNameNull tests for that case without
					// throwing.
					return (string) this.DataRecord[m_ColumnNameOrdinal];
				}
				catch(InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		protected override void SetColumnOrdinals()
		{
			m_ColumnNameOrdinal = DataReader.GetOrdinal("ColumnName");
		}       

		public bool SelectAll()
		{
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();			

			CommandSelect = factory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_qryOptionStandardColumns_Timestamp_SelectAll";

			return OpenReader();
		}
        
		public bool SelectByQuery(Query queryDefinition)
		{
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();			
			
			CommandSelect = factory.CreateCommand(Connection, CommandType.Text);        

			// A blank TableName in the caller's Query is replaced by the default view before
			// BuildCommand fills in CommandSelect.
			if (queryDefinition.TableName.Length == 0) queryDefinition.TableName = "viewqryOptionStandardColumns_Timestamp";

			queryDefinition.BuildCommand(CommandSelect);

			return OpenReader();
		}

		public bool IsColumnNameNull()
		{
			return DataRecord.IsDBNull(m_ColumnNameOrdinal);
		}
	}
}

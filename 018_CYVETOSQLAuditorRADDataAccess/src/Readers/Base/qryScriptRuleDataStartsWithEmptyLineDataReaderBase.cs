/*
 * Exposes the TableName, ColumnName and Summary columns of a result set as string properties.
 * SelectAll or SelectByQuery sets CommandSelect on the constructor's connection and opens the
 * reader. SetColumnOrdinals records each column's position by name, and the getters and IsXNull
 * methods read the current record by those positions. A DBNull value read through a getter
 * surfaces as a StrongTypingException.
 */
using System;
using RAD;
using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.DataAccess;
using System.Data.OleDb;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	public class qryScriptRuleDataStartsWithEmptyLineDataReaderBase : global::RAD.AppFramework.Data.StronglyTypedDataReader
	{
		protected int m_TableNameOrdinal;
		protected int m_ColumnNameOrdinal;
		protected int m_SummaryOrdinal;
        
		public qryScriptRuleDataStartsWithEmptyLineDataReaderBase()
		{
                DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
                Connection = factory.CreateConnection();
		}

		public string TableName
		{
			get 
			{
				try
				{
					// A DBNull here fails the string cast; call IsTableNameNull first when the
					// column may hold no value.
					return (string)DataRecord[m_TableNameOrdinal];
				}
				catch (InvalidCastException e)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		public string ColumnName
		{
			get 
			{
				try
				{
					return (string)DataRecord[m_ColumnNameOrdinal];
				}
				catch (InvalidCastException e)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		public string Summary
		{
			get 
			{
				try
				{
					return (string)DataRecord[m_SummaryOrdinal];
				}
				catch (InvalidCastException e)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
        
	    protected override void SetColumnOrdinals() 
	    {
		    // All three names must exist in the result or GetOrdinal throws; the positions stay 0
		    // until this runs.
		    m_TableNameOrdinal              = DataReader.GetOrdinal("TableName");
		    m_ColumnNameOrdinal             = DataReader.GetOrdinal("ColumnName");
		    m_SummaryOrdinal                = DataReader.GetOrdinal("Summary");
	    }

        public bool SelectAll()
        {
				DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
				CommandSelect = factory.CreateCommand(Connection, System.Data.CommandType.StoredProcedure);
				// Replaces any earlier command, so OpenReader runs this stored procedure on the
				// connection made in the constructor.
				CommandSelect.CommandText = "gp_qryScriptRuleDataStartsWithEmptyLine_SelectAll";
            return OpenReader();
        }
    	
        public bool SelectByQuery(global::RAD.AppFramework.QueryObjects.Query queryDefinition)
        {
				DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
				CommandSelect = factory.CreateCommand(Connection, System.Data.CommandType.Text);
				// The caller's Query is changed in place when its TableName is empty, and it must
				// not be null.
				if (queryDefinition.TableName.Length == 0)
				queryDefinition.TableName = "viewqryScriptRuleDataStartsWithEmptyLine";
				queryDefinition.BuildCommand(CommandSelect);
                return OpenReader();
        }
        
		public bool IsTableNameNull()
		{
			return DataRecord.IsDBNull(m_TableNameOrdinal);
		}
        
		public bool IsColumnNameNull()
		{
			return DataRecord.IsDBNull(m_ColumnNameOrdinal);
		}
        
		public bool IsSummaryNull()
		{
			return DataRecord.IsDBNull(m_SummaryOrdinal);
		}
        
	}
}

using System;
using System.Data;
using System.Data.OleDb;
using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base	
{
	/// <summary>
	/// A base class for the strongly-typed DataReader class that represents the data from the qryRulesToRerun table.
	///	You can use this class to get the data from the table.
	/// </summary>
	public class qryRulesToRerunDataReaderBase : StronglyTypedDataReader
	{
		/// <summary>
		/// The only column this reader exposes.
		/// </summary>
		protected int m_RuleIDOrdinal;
	
		public qryRulesToRerunDataReaderBase() : base()
		{
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();
			Connection = dataObjectFactory.CreateConnection();
		}
	
		
		/// <summary>
		/// The value of the RuleID field.
		/// </summary>
		public string RuleID
		{
			get
			{	
				try
				{
					// RuleID is read as a string. A DBNull is reported as StrongTypingException
					// rather than returned as null.
					return (string) DataRecord[m_RuleIDOrdinal];
				}
				catch (System.InvalidCastException e)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		/// <summary>
		/// Every select here must return a column named RuleID.
		/// </summary>
		protected override void SetColumnOrdinals()
		{
			m_RuleIDOrdinal = DataReader.GetOrdinal("RuleID");
		}
	
		/// <summary>
		/// This method selects all records from the qryRulesToRerun table,.
		/// </summary>
		public bool SelectAll()
		{
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = dataObjectFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_qryRulesToRerun_SelectAll";
			return OpenReader();
		}
	
		public bool SelectByQuery(Query queryDefinition)
		{
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = dataObjectFactory.CreateCommand(Connection, CommandType.Text);
			
			// An empty TableName defaults to viewqryRulesToRerun, and the caller's query object
			// keeps that value afterwards.
			if (queryDefinition.TableName.Length == 0) {
				queryDefinition.TableName = "viewqryRulesToRerun";
			}
			
			queryDefinition.BuildCommand(CommandSelect);
			
			return OpenReader();
		}
	
		/// <summary>
		/// This method selects a single record from the qryRulesToRerun table, by its primary key.
		/// </summary>
		public bool SelectByRuleID(string RuleID)
		{
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = dataObjectFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_qryRulesToRerun_SelectByRuleID";
			// The single key parameter is declared as VarWChar with size 50.
			CommandSelect.Parameters.Add(dataObjectFactory.CreateCommandParameter("@RuleID", OleDbType.VarWChar, 50, RuleID));
			return OpenReader();
		}
		
		/// <summary>
		/// Check this before reading RuleID, whose getter throws on DBNull.
		/// </summary>
		public bool IsRuleIDNull()
		{
			return DataRecord.IsDBNull(m_RuleIDOrdinal);
		}
	}
}

/*
 * Reads report rows one at a time through typed properties, with column ordinals cached by
 * SetColumnOrdinals. Each Select method builds a new CommandSelect on the reader's own connection
 * and calls OpenReader. The methods return all rows, rows matched by a Query object, or rows
 * filtered by ReportItemID, CategoryID or RuleID through stored-procedure parameters. Nullable
 * columns have IsXNull checks that callers use before reading them.
 */
using System;
using System.Data;
using System.Data.OleDb;
using CYVETO.SQLAuditor.RAD.Common;
using RAD.AppFramework.Data;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base 
{
	public class tblReportDataReaderBase :  StronglyTypedDataReader
	{
		/// <summary>
		/// Each ordinal field stays 0 until SetColumnOrdinals runs.
		/// </summary>
		protected int m_ReportItemIDOrdinal;
		protected int m_ObjectIDOrdinal;
		protected int m_NameOrdinal;
		protected int m_CategoryIDOrdinal;
		protected int m_SummaryOrdinal;
		protected int m_RuleIDOrdinal;
		protected int m_ParentNameOrdinal;
		protected int m_ObjectNameOrdinal;

		public tblReportDataReaderBase()
		{
			DatabaseAccessObjectFactory commonFactory = CommonFactory.CreateDataObjectFactory();
			this.Connection = commonFactory.CreateConnection();
		}					

		/// <summary>
		/// ReportItemID has no IsNull check.
		/// </summary>
		public int ReportItemID
		{
			get
			{					
				// This getter has no try/catch, so a DBNull here surfaces as a plain
				// InvalidCastException rather than StrongTypingException.
				return (int)DataRecord[m_ReportItemIDOrdinal];
			}
		}

		public int ObjectID
		{
			get
			{
				try 
				{
					// Unboxing needs the exact boxed type, so the column must arrive as Int32. A
					// DBNull or an Int16 value both throw InvalidCastException, which is rethrown
					// as StrongTypingException.
					return (int)DataRecord[m_ObjectIDOrdinal];  
				}
				catch (System.InvalidCastException innerException)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", innerException);
				}
			}
		}

		public string Name
		{
			get
			{
				try 
				{
					return (string)DataRecord[m_NameOrdinal];  
				}
				catch (System.InvalidCastException innerException)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", innerException);
				}
			}
		}

		public int CategoryID
		{
			get
			{
				try 
				{
					return (int)DataRecord[m_CategoryIDOrdinal];  
				}
				catch (System.InvalidCastException innerException)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", innerException);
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
				catch (System.InvalidCastException innerException)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", innerException);
				}
			}
		}

		public string RuleID
		{
			get
			{
				try 
				{
					return (string)DataRecord[m_RuleIDOrdinal];  
				}
				catch (System.InvalidCastException innerException)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", innerException);
				}
			}
		}

		public string ParentName
		{
			get
			{
				try 
				{
					return (string)DataRecord[m_ParentNameOrdinal];  
				}
				catch (System.InvalidCastException innerException)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", innerException);
				}
			}
		}

		public string ObjectName
		{
			get
			{
				try 
				{
					return (string)DataRecord[m_ObjectNameOrdinal];  
				}
				catch (System.InvalidCastException innerException)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", innerException);
				}
			}
		}
		
		/// <summary>
		/// GetOrdinal throws IndexOutOfRangeException when the result set lacks a named column, so
		/// every query these methods run must return all eight columns.
		/// </summary>
		protected override void SetColumnOrdinals() 
		{
			m_ReportItemIDOrdinal = DataReader.GetOrdinal("ReportItemID");
			m_ObjectIDOrdinal = DataReader.GetOrdinal("ObjectID");
			m_NameOrdinal = DataReader.GetOrdinal("Name");
			m_CategoryIDOrdinal = DataReader.GetOrdinal("CategoryID");
			m_SummaryOrdinal = DataReader.GetOrdinal("Summary");
			m_RuleIDOrdinal = DataReader.GetOrdinal("RuleID");
			m_ParentNameOrdinal = DataReader.GetOrdinal("ParentName");
			m_ObjectNameOrdinal = DataReader.GetOrdinal("ObjectName");
		}

		public bool SelectAll() 
		{
			DatabaseAccessObjectFactory commonFactory = CommonFactory.CreateDataObjectFactory();

			CommandSelect = commonFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_tblReport_SelectAll";
            
			return OpenReader();
		}

		public bool SelectByQuery(global::RAD.AppFramework.QueryObjects.Query queryDefinition) 
		{
			DatabaseAccessObjectFactory commonFactory = CommonFactory.CreateDataObjectFactory();

			CommandSelect = commonFactory.CreateCommand(Connection, CommandType.Text);

			// Defaults an empty TableName to the view name on the caller's own Query object. A
			// null queryDefinition fails here, because nothing checks it.
			if(queryDefinition.TableName.Length == 0) 
				queryDefinition.TableName = "viewtblReport";

			queryDefinition.BuildCommand(CommandSelect);

			return OpenReader();
		}

		public bool SelectByReportItemID(int ReportItemID) 
		{
			DatabaseAccessObjectFactory commonFactory = CommonFactory.CreateDataObjectFactory();

			CommandSelect = commonFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_tblReport_SelectByReportItemID";
            
			// The ID is passed as an OleDb Integer parameter to the stored procedure.
			CommandSelect.Parameters.Add(commonFactory.CreateCommandParameter("@ReportItemID", OleDbType.Integer, ReportItemID));
			
			return OpenReader();
		}

		public bool SelectByCategoryID(int CategoryID) 
		{
			DatabaseAccessObjectFactory commonFactory = CommonFactory.CreateDataObjectFactory();

			CommandSelect = commonFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_tblReport_SelectByCategoryID";
            
			// Takes the same single Integer parameter as SelectByReportItemID, under a different
			// name.
			CommandSelect.Parameters.Add(commonFactory.CreateCommandParameter("@CategoryID", OleDbType.Integer, CategoryID));
			
			return OpenReader();
		}

		public bool SelectByRuleID(string RuleID) 
		{
			DatabaseAccessObjectFactory commonFactory = CommonFactory.CreateDataObjectFactory();

			CommandSelect = commonFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_tblReport_SelectByRuleID";
            
			// RuleID goes as a Unicode string parameter sized 50.
			CommandSelect.Parameters.Add(commonFactory.CreateCommandParameter("@RuleID", OleDbType.VarWChar, 50, RuleID));
			
			return OpenReader();
		}
		
		#region IsNull Functions

		/// <summary>
		/// Each check tests the current row for DBNull at the cached ordinal. Callers use it before
		/// the matching getter, which throws on DBNull.
		/// </summary>
		public bool IsObjectIDNull()
		{
			return DataRecord.IsDBNull(m_ObjectIDOrdinal);
		}
		
		public bool IsNameNull()
		{
			return DataRecord.IsDBNull(m_NameOrdinal);
		}
		
		public bool IsCategoryIDNull()
		{
			return DataRecord.IsDBNull(m_CategoryIDOrdinal);
		}
		
		public bool IsSummaryNull()
		{
			return DataRecord.IsDBNull(m_SummaryOrdinal);
		}
		
		public bool IsRuleIDNull()
		{
			return DataRecord.IsDBNull(m_RuleIDOrdinal);
		}
		
		public bool IsParentNameNull()
		{
			return DataRecord.IsDBNull(m_ParentNameOrdinal);
		}
		
		public bool IsObjectNameNull()
		{
			return DataRecord.IsDBNull(m_ObjectNameOrdinal);
		}
		#endregion
	}
}

using System;
using System.Data;
using System.Data.OleDb;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	/// <summary>
	/// This is the Strongly typed Base class.  
	/// It uses a DataReader to gather the data.
	/// DataReaders are notorious for having Overhead and number based column access. 
	/// By Inheriting from StronglyTypedDataReader we eliminate overhead of exception handling and the fragile Column numbering by using Ordinals cached on first use.
	/// </summary>
	public class qryRulesAllDataReaderBase : StronglyTypedDataReader
	{
		protected int m_HasToBeProcessedOrdinal;
		protected int m_TitleOrdinal;
		protected int m_CategoryNameOrdinal;
		protected int m_ReasonURLOrdinal;
		protected int m_DescriptionOrdinal;
		protected int m_RuleIDOrdinal;
		protected int m_SortOrderOrdinal;
		protected int m_IsEnabledOrdinal;
		protected int m_WizardDescriptionOrdinal;
		protected int m_ScriptActionDescriptionOrdinal;
		protected int m_CategoryIDOrdinal;
		protected int m_TotalTimesOrdinal;
		protected int m_SelectedTimesOrdinal;
		protected int m_ImplementedTimesOrdinal;
		
		public qryRulesAllDataReaderBase () : base()
		{
			// A separate connection is created for each reader instance.
			global::RAD.AppFramework.Data.DatabaseAccessObjectFactory DataFactory = CommonFactory.CreateDataObjectFactory();
			Connection = DataFactory.CreateConnection();
		}
		/// <summary>
		/// Returns System.Boolean found in the HasToBeProcessed Column. 
		/// </summary>
		public bool HasToBeProcessed
		{
			// This getter has no try/catch. DBNull surfaces as InvalidCastException, and the class
			// has no IsHasToBeProcessedNull check.
			get
			{
				// The boxed value must be exactly Boolean for this unbox to succeed.
				return (System.Boolean)DataRecord[m_HasToBeProcessedOrdinal];
			}
		}
		
		/// <summary>
		/// Returns System.String found in the Title Column, throws an System.Data.StrongTypingException if the value is DBNull.
		/// </summary>
		public string Title
		{
			get
			{
				try
				{
					return (System.String)DataRecord[m_TitleOrdinal];
				}
				catch(InvalidCastException e)
				{
					// There are several reasons this can fail, but the primary one would be that the value was DBNull.
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
		
		/// <summary>
		/// Returns System.String found in the CategoryName Column, throws an System.Data.StrongTypingException if the value is DBNull.
		/// </summary>
		public string CategoryName
		{
			get
			{
				try
				{
					return (System.String)DataRecord[m_CategoryNameOrdinal];
				}
				catch(InvalidCastException e)
				{
					// There are several reasons this can fail, but the primary one would be that the value was DBNull.
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
		
		/// <summary>
		/// Returns System.String found in the ReasonURL Column, throws an System.Data.StrongTypingException if the value is DBNull.
		/// </summary>
		public string ReasonURL
		{
			get
			{
				try
				{
					// ReasonURL is returned as raw text with no parsing. DBNull raises
					// StrongTypingException, so check IsReasonURLNull first.
					return (System.String)DataRecord[m_ReasonURLOrdinal];
				}
				catch(InvalidCastException e)
				{
					// There are several reasons this can fail, but the primary one would be that the value was DBNull.
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
		
		/// <summary>
		/// Returns System.String found in the Description Column, throws an System.Data.StrongTypingException if the value is DBNull.
		/// </summary>
		public string Description
		{
			get
			{
				try
				{
					return (System.String)DataRecord[m_DescriptionOrdinal];
				}
				catch(InvalidCastException e)
				{
					// There are several reasons this can fail, but the primary one would be that the value was DBNull.
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
		
		/// <summary>
		/// Returns System.String found in the RuleID Column, throws an System.Data.StrongTypingException if the value is DBNull.
		/// </summary>
		public string RuleID
		{
			get
			{
				try
				{
					// RuleID is a string here, not a number. Callers comparing IDs must use string
					// comparison.
					return (System.String)DataRecord[m_RuleIDOrdinal];
				}
				catch(InvalidCastException e)
				{
					// There are several reasons this can fail, but the primary one would be that the value was DBNull.
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
		
		/// <summary>
		/// Returns System.Int16 found in the SortOrder Column, throws an System.Data.StrongTypingException if the value is DBNull.
		/// </summary>
		public Int16 SortOrder
		{
			get
			{
				// The boxed value must be exactly Int16. An Int32 SortOrder from a custom query
				// would throw and be reported as DBNull.
				try
				{
					return (System.Int16)DataRecord[m_SortOrderOrdinal];
				}
				catch(InvalidCastException e)
				{
					// There are several reasons this can fail, but the primary one would be that the value was DBNull.
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
		
		/// <summary>
		/// Returns System.Boolean found in the IsEnabled Column. 
		/// </summary>
		public bool IsEnabled
		{
			get
			{
				// IsEnabled behaves like HasToBeProcessed. DBNull raises a raw
				// InvalidCastException, and there is no null check.
				return (System.Boolean)DataRecord[m_IsEnabledOrdinal];
			}
		}
		
		/// <summary>
		/// Returns System.String found in the WizardDescription Column, throws an System.Data.StrongTypingException if the value is DBNull.
		/// </summary>
		public string WizardDescription
		{
			get
			{
				try
				{
					return (System.String)DataRecord[m_WizardDescriptionOrdinal];
				}
				catch(InvalidCastException e)
				{
					// There are several reasons this can fail, but the primary one would be that the value was DBNull.
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
		
		/// <summary>
		/// Returns System.String found in the ScriptActionDescription Column, throws an System.Data.StrongTypingException if the value is DBNull.
		/// </summary>
		public string ScriptActionDescription
		{
			get
			{
				try
				{
					return (System.String)DataRecord[m_ScriptActionDescriptionOrdinal];
				}
				catch(InvalidCastException e)
				{
					// There are several reasons this can fail, but the primary one would be that the value was DBNull.
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
		
		/// <summary>
		/// Returns System.Int32 found in the CategoryID Column, throws an System.Data.StrongTypingException if the value is DBNull.
		/// </summary>
		public int CategoryID
		{
			get
			{
				try
				{
					// CategoryID must arrive as exactly Int32. Other integer widths fail with the
					// DBNull message.
					return (System.Int32)DataRecord[m_CategoryIDOrdinal];
				}
				catch(InvalidCastException e)
				{
					// There are several reasons this can fail, but the primary one would be that the value was DBNull.
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
		
		/// <summary>
		/// Returns System.Int32 found in the TotalTimes Column, throws an System.Data.StrongTypingException if the value is DBNull.
		/// </summary>
		public int TotalTimes
		{
			get
			{
				try
				{
					// TotalTimes, SelectedTimes and ImplementedTimes are read as independent Int32
					// values. No relation between them is checked here.
					return (System.Int32)DataRecord[m_TotalTimesOrdinal];
				}
				catch(InvalidCastException e)
				{
					// There are several reasons this can fail, but the primary one would be that the value was DBNull.
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
		
		/// <summary>
		/// Returns System.Int32 found in the SelectedTimes Column, throws an System.Data.StrongTypingException if the value is DBNull.
		/// </summary>
		public int SelectedTimes
		{
			get
			{
				try
				{
					// A DBNull count fails here rather than reading as zero. Call
					// IsSelectedTimesNull first when a rule may have no usage rows.
					return (System.Int32)DataRecord[m_SelectedTimesOrdinal];
				}
				catch(InvalidCastException e)
				{
					// There are several reasons this can fail, but the primary one would be that the value was DBNull.
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
		
		/// <summary>
		/// Returns System.Int32 found in the ImplementedTimes Column, throws an System.Data.StrongTypingException if the value is DBNull.
		/// </summary>
		public int ImplementedTimes
		{
			get
			{
				try
				{
					return (System.Int32)DataRecord[m_ImplementedTimesOrdinal];
				}
				catch(InvalidCastException e)
				{
					// There are several reasons this can fail, but the primary one would be that the value was DBNull.
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
		
		/// <summary>
		/// Initializes the data column ordinals, by caching you will eliminate the biggest reason for DataReader's unwieldiness, the number based 
		/// column access.  Instead we access columns using the uber-efficient ordinals which are cached on first data access with Ordinals.
		/// </summary>
		protected override void SetColumnOrdinals()
		{
			// All fourteen columns must be present in every result set, including custom query
			// results, or GetOrdinal throws. Column order in the result set does not matter.
			m_HasToBeProcessedOrdinal = DataReader.GetOrdinal("HasToBeProcessed");
			m_TitleOrdinal = DataReader.GetOrdinal("Title");
			m_CategoryNameOrdinal = DataReader.GetOrdinal("CategoryName");
			m_ReasonURLOrdinal = DataReader.GetOrdinal("ReasonURL");
			m_DescriptionOrdinal = DataReader.GetOrdinal("Description");
			m_RuleIDOrdinal = DataReader.GetOrdinal("RuleID");
			m_SortOrderOrdinal = DataReader.GetOrdinal("SortOrder");
			m_IsEnabledOrdinal = DataReader.GetOrdinal("IsEnabled");
			m_WizardDescriptionOrdinal = DataReader.GetOrdinal("WizardDescription");
			m_ScriptActionDescriptionOrdinal = DataReader.GetOrdinal("ScriptActionDescription");
			m_CategoryIDOrdinal = DataReader.GetOrdinal("CategoryID");
			m_TotalTimesOrdinal = DataReader.GetOrdinal("TotalTimes");
			m_SelectedTimesOrdinal = DataReader.GetOrdinal("SelectedTimes");
			m_ImplementedTimesOrdinal = DataReader.GetOrdinal("ImplementedTimes");
		}
		/// <summary>
		/// Fills the Base typed DataReader with all records in the table qryRulesAll.
		/// </summary>
		/// <returns>Returns the state of the reader.</returns>
		public bool SelectAll()
		{
			global::RAD.AppFramework.Data.DatabaseAccessObjectFactory DataFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = DataFactory.CreateCommand(Connection, System.Data.CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_qryRulesAll_SelectAll";
			return OpenReader();
		}
		
		/// <summary>
		/// Fills the Base typed DataReader based on the supplied Query.
		/// </summary>
		/// <param name="queryDefinition">This is the Query your results should be filtered by.</param>
		/// <returns>Returns the state of the reader.</returns>
		public bool SelectByQuery(global::RAD.AppFramework.QueryObjects.Query queryDefinition)
		{
			global::RAD.AppFramework.Data.DatabaseAccessObjectFactory DataFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = DataFactory.CreateCommand(Connection, System.Data.CommandType.Text);
			// A null TableName throws here. An empty one is replaced on the caller's query object.
			if (queryDefinition.TableName.Length == 0)
				queryDefinition.TableName = "viewqryRulesAll";
			queryDefinition.BuildCommand(CommandSelect);
			return OpenReader();
		}
		
		/// <summary>
		/// This method will check the Title column to see if it contains a Null value.
		/// </summary>
		/// <returns>Boolean indicates if the value of Null in the Title column.</returns>
		public bool IsTitleNull()
		{
			// Null checks cover every column except the two Booleans, HasToBeProcessed and
			// IsEnabled.
			return DataRecord.IsDBNull(m_TitleOrdinal);
		}
		
		/// <summary>
		/// This method will check the CategoryName column to see if it contains a Null value.
		/// </summary>
		/// <returns>Boolean indicates if the value of Null in the CategoryName column.</returns>
		public bool IsCategoryNameNull()
		{
			return DataRecord.IsDBNull(m_CategoryNameOrdinal);
		}
		
		/// <summary>
		/// This method will check the ReasonURL column to see if it contains a Null value.
		/// </summary>
		/// <returns>Boolean indicates if the value of Null in the ReasonURL column.</returns>
		public bool IsReasonURLNull()
		{
			return DataRecord.IsDBNull(m_ReasonURLOrdinal);
		}
		
		/// <summary>
		/// This method will check the Description column to see if it contains a Null value.
		/// </summary>
		/// <returns>Boolean indicates if the value of Null in the Description column.</returns>
		public bool IsDescriptionNull()
		{
			return DataRecord.IsDBNull(m_DescriptionOrdinal);
		}
		
		/// <summary>
		/// This method will check the RuleID column to see if it contains a Null value.
		/// </summary>
		/// <returns>Boolean indicates if the value of Null in the RuleID column.</returns>
		public bool IsRuleIDNull()
		{
			return DataRecord.IsDBNull(m_RuleIDOrdinal);
		}
		
		/// <summary>
		/// This method will check the SortOrder column to see if it contains a Null value.
		/// </summary>
		/// <returns>Boolean indicates if the value of Null in the SortOrder column.</returns>
		public bool IsSortOrderNull()
		{
			return DataRecord.IsDBNull(m_SortOrderOrdinal);
		}
		
		/// <summary>
		/// This method will check the WizardDescription column to see if it contains a Null value.
		/// </summary>
		/// <returns>Boolean indicates if the value of Null in the WizardDescription column.</returns>
		public bool IsWizardDescriptionNull()
		{
			return DataRecord.IsDBNull(m_WizardDescriptionOrdinal);
		}
		
		/// <summary>
		/// This method will check the ScriptActionDescription column to see if it contains a Null value.
		/// </summary>
		/// <returns>Boolean indicates if the value of Null in the ScriptActionDescription column.</returns>
		public bool IsScriptActionDescriptionNull()
		{
			return DataRecord.IsDBNull(m_ScriptActionDescriptionOrdinal);
		}
		
		/// <summary>
		/// This method will check the CategoryID column to see if it contains a Null value.
		/// </summary>
		/// <returns>Boolean indicates if the value of Null in the CategoryID column.</returns>
		public bool IsCategoryIDNull()
		{
			return DataRecord.IsDBNull(m_CategoryIDOrdinal);
		}
		
		/// <summary>
		/// This method will check the TotalTimes column to see if it contains a Null value.
		/// </summary>
		/// <returns>Boolean indicates if the value of Null in the TotalTimes column.</returns>
		public bool IsTotalTimesNull()
		{
			return DataRecord.IsDBNull(m_TotalTimesOrdinal);
		}
		
		/// <summary>
		/// This method will check the SelectedTimes column to see if it contains a Null value.
		/// </summary>
		/// <returns>Boolean indicates if the value of Null in the SelectedTimes column.</returns>
		public bool IsSelectedTimesNull()
		{
			return DataRecord.IsDBNull(m_SelectedTimesOrdinal);
		}
		
		/// <summary>
		/// This method will check the ImplementedTimes column to see if it contains a Null value.
		/// </summary>
		/// <returns>Boolean indicates if the value of Null in the ImplementedTimes column.</returns>
		public bool IsImplementedTimesNull()
		{
			return DataRecord.IsDBNull(m_ImplementedTimesOrdinal);
		}
	}
}

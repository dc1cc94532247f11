/*
 * Reads rule rows one at a time through typed properties, including SortOrder, flags, text fields
 * and three usage counts. SetColumnOrdinals caches each column's position by name. Each property
 * then casts the value at that position, and most wrap a failed cast in StrongTypingException.
 * SelectAll, SelectByQuery and SelectByRuleID each replace CommandSelect on the reader's own
 * connection and call OpenReader. Callers check nullable columns with the IsXNull methods before
 * reading them. The three Boolean flags are read without a wrapper.
 */
using System;
using System.Data;
using System.Data.OleDb;
using CYVETO.SQLAuditor.RAD.Common;
using RAD.AppFramework.Data;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base 
{
	public class tblRuleDataReaderBase :  StronglyTypedDataReader
	{
		/// <summary>
		/// These ordinals are all 0 until SetColumnOrdinals fills them, one per column read by the
		/// properties below.
		/// </summary>
		protected int m_RuleIDOrdinal;
		protected int m_SortOrderOrdinal;
		protected int m_TitleOrdinal;
		protected int m_DescriptionOrdinal;
		protected int m_ReasonURLOrdinal;
		protected int m_CategoryIDOrdinal;
		protected int m_WizardDescriptionOrdinal;
		protected int m_ScriptActionDescriptionOrdinal;
		protected int m_HasToBeProcessedOrdinal;
		protected int m_IsProcessedOrdinal;
		protected int m_IsEnabledOrdinal;
		protected int m_RecordAffectedOrdinal;
		protected int m_ProcessSummaryOrdinal;
		protected int m_RuleUnselectedReasonIDOrdinal;
		protected int m_RuleIntIDOrdinal;
		protected int m_TotalTimesOrdinal;
		protected int m_SelectedTimesOrdinal;
		protected int m_ImplementedTimesOrdinal;

		/// <summary>
		/// Creates a separate connection from the shared factory for this reader, which every
		/// Select method uses for its command.
		/// </summary>
		public tblRuleDataReaderBase()
		{
			DatabaseAccessObjectFactory commonFactory = CommonFactory.CreateDataObjectFactory();
			this.Connection = commonFactory.CreateConnection();
		}					

		public string RuleID
		{
			get
			{
				try 
				{
					// DBNull cannot be cast to string, so the resulting InvalidCastException is
					// rethrown as StrongTypingException with the original as its inner exception.
					return (string)DataRecord[m_RuleIDOrdinal];  
				}
				catch (System.InvalidCastException innerException)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", innerException);
				}
			}
		}

		public short SortOrder
		{
			get
			{
				try 
				{
					// Unboxing to short succeeds only if the record holds an Int16. A value the
					// provider returns as Int32, or a DBNull, throws InvalidCastException, which
					// becomes StrongTypingException.
					return (short)DataRecord[m_SortOrderOrdinal];  
				}
				catch (System.InvalidCastException innerException)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", innerException);
				}
			}
		}

		public string Title
		{
			get
			{
				try 
				{
					return (string)DataRecord[m_TitleOrdinal];  
				}
				catch (System.InvalidCastException innerException)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", innerException);
				}
			}
		}

		public string Description
		{
			get
			{
				try 
				{
					return (string)DataRecord[m_DescriptionOrdinal];  
				}
				catch (System.InvalidCastException innerException)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", innerException);
				}
			}
		}

		public string ReasonURL
		{
			get
			{
				try 
				{
					return (string)DataRecord[m_ReasonURLOrdinal];  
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
					// CategoryID must arrive boxed as Int32; any other runtime type or DBNull ends
					// up as StrongTypingException.
					return (int)DataRecord[m_CategoryIDOrdinal];  
				}
				catch (System.InvalidCastException innerException)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", innerException);
				}
			}
		}

		public string WizardDescription
		{
			get
			{
				try 
				{
					return (string)DataRecord[m_WizardDescriptionOrdinal];  
				}
				catch (System.InvalidCastException innerException)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", innerException);
				}
			}
		}

		public string ScriptActionDescription
		{
			get
			{
				try 
				{
					return (string)DataRecord[m_ScriptActionDescriptionOrdinal];  
				}
				catch (System.InvalidCastException innerException)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", innerException);
				}
			}
		}

		/// <summary>
		/// HasToBeProcessed has no IsNull check.
		/// </summary>
		public bool HasToBeProcessed
		{
			get
			{					
				// This getter and the other two flag getters have no try/catch, so a DBNull or
				// non-Boolean value raises a plain InvalidCastException.
				return (bool)DataRecord[m_HasToBeProcessedOrdinal];
			}
		}

		public bool IsProcessed
		{
			get
			{					
				return (bool)DataRecord[m_IsProcessedOrdinal];
			}
		}

		public bool IsEnabled
		{
			get
			{					
				return (bool)DataRecord[m_IsEnabledOrdinal];
			}
		}

		/// <summary>
		/// RecordAffected is read as a string, so the column must hold text rather than a number.
		/// </summary>
		public string RecordAffected
		{
			get
			{
				try 
				{
					return (string)DataRecord[m_RecordAffectedOrdinal];  
				}
				catch (System.InvalidCastException innerException)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", innerException);
				}
			}
		}

		public string ProcessSummary
		{
			get
			{
				try 
				{
					return (string)DataRecord[m_ProcessSummaryOrdinal];  
				}
				catch (System.InvalidCastException innerException)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", innerException);
				}
			}
		}

		/// <summary>
		/// RuleUnselectedReasonID is unboxed as short, like SortOrder and RuleIntID, so these
		/// columns must arrive as Int16.
		/// </summary>
		public short RuleUnselectedReasonID
		{
			get
			{
				try 
				{
					return (short)DataRecord[m_RuleUnselectedReasonIDOrdinal];  
				}
				catch (System.InvalidCastException innerException)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", innerException);
				}
			}
		}

		public short RuleIntID
		{
			get
			{
				try 
				{
					return (short)DataRecord[m_RuleIntIDOrdinal];  
				}
				catch (System.InvalidCastException innerException)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", innerException);
				}
			}
		}

		/// <summary>
		/// TotalTimes, SelectedTimes and ImplementedTimes are unboxed as Int32. Each DBNull becomes
		/// StrongTypingException, so check IsTotalTimesNull and its siblings first.
		/// </summary>
		public int TotalTimes {
			get {
				try {
					return (int)DataRecord[m_TotalTimesOrdinal];
				}
				catch (System.InvalidCastException innerException) {
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", innerException);
				}
			}
		}

		public int SelectedTimes {
			get {
				try {
					return (int)DataRecord[m_SelectedTimesOrdinal];
				}
				catch (System.InvalidCastException innerException) {
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", innerException);
				}
			}
		}

		public int ImplementedTimes {
			get {
				try {
					return (int)DataRecord[m_ImplementedTimesOrdinal];
				}
				catch (System.InvalidCastException innerException) {
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", innerException);
				}
			}
		}
		
		/// <summary>
		/// Every query must return all eighteen columns, because GetOrdinal throws
		/// IndexOutOfRangeException for any name that is missing.
		/// </summary>
		protected override void SetColumnOrdinals() 
		{
			m_RuleIDOrdinal = DataReader.GetOrdinal("RuleID");
			m_SortOrderOrdinal = DataReader.GetOrdinal("SortOrder");
			m_TitleOrdinal = DataReader.GetOrdinal("Title");
			m_DescriptionOrdinal = DataReader.GetOrdinal("Description");
			m_ReasonURLOrdinal = DataReader.GetOrdinal("ReasonURL");
			m_CategoryIDOrdinal = DataReader.GetOrdinal("CategoryID");
			m_WizardDescriptionOrdinal = DataReader.GetOrdinal("WizardDescription");
			m_ScriptActionDescriptionOrdinal = DataReader.GetOrdinal("ScriptActionDescription");
			m_HasToBeProcessedOrdinal = DataReader.GetOrdinal("HasToBeProcessed");
			m_IsProcessedOrdinal = DataReader.GetOrdinal("IsProcessed");
			m_IsEnabledOrdinal = DataReader.GetOrdinal("IsEnabled");
			m_RecordAffectedOrdinal = DataReader.GetOrdinal("RecordAffected");
			m_ProcessSummaryOrdinal = DataReader.GetOrdinal("ProcessSummary");
			m_RuleUnselectedReasonIDOrdinal = DataReader.GetOrdinal("RuleUnselectedReasonID");
			m_RuleIntIDOrdinal = DataReader.GetOrdinal("RuleIntID");
			m_TotalTimesOrdinal = DataReader.GetOrdinal("TotalTimes");
			m_SelectedTimesOrdinal = DataReader.GetOrdinal("SelectedTimes");
			m_ImplementedTimesOrdinal = DataReader.GetOrdinal("ImplementedTimes");
		}

		public bool SelectAll() 
		{
			DatabaseAccessObjectFactory commonFactory = CommonFactory.CreateDataObjectFactory();

			// Assigning CommandSelect drops any command from an earlier Select on this reader.
			CommandSelect = commonFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_tblRule_SelectAll";
            
			return OpenReader();
		}

		/// <summary>
		/// Unlike the adapter's FillByQuery, this method has no null check, so a null
		/// queryDefinition fails when TableName is read.
		/// </summary>
		public bool SelectByQuery(global::RAD.AppFramework.QueryObjects.Query queryDefinition) 
		{
			DatabaseAccessObjectFactory commonFactory = CommonFactory.CreateDataObjectFactory();

			CommandSelect = commonFactory.CreateCommand(Connection, CommandType.Text);

			// The default view name is written onto the caller's Query object, so it persists
			// after the call.
			if(queryDefinition.TableName.Length == 0) 
				queryDefinition.TableName = "viewtblRule";

			// The Query object fills in the SQL text and parameters, which then run as plain text.
			queryDefinition.BuildCommand(CommandSelect);

			return OpenReader();
		}

		public bool SelectByRuleID(string RuleID) 
		{
			DatabaseAccessObjectFactory commonFactory = CommonFactory.CreateDataObjectFactory();

			CommandSelect = commonFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_tblRule_SelectByRuleID";
            
			// RuleID is sent as a Unicode string parameter sized 50.
			CommandSelect.Parameters.Add(commonFactory.CreateCommandParameter("@RuleID", OleDbType.VarWChar, 50, RuleID));
			
			return OpenReader();
		}
		
		#region IsNull Functions

		/// <summary>
		/// Each check reads the current row at the cached ordinal and returns true for DBNull. Call
		/// it before the matching getter, which throws on DBNull.
		/// </summary>
		public bool IsRuleIDNull()
		{
			return DataRecord.IsDBNull(m_RuleIDOrdinal);
		}
		
		public bool IsSortOrderNull()
		{
			return DataRecord.IsDBNull(m_SortOrderOrdinal);
		}
		
		public bool IsTitleNull()
		{
			return DataRecord.IsDBNull(m_TitleOrdinal);
		}
		
		public bool IsDescriptionNull()
		{
			return DataRecord.IsDBNull(m_DescriptionOrdinal);
		}
		
		public bool IsReasonURLNull()
		{
			return DataRecord.IsDBNull(m_ReasonURLOrdinal);
		}
		
		public bool IsCategoryIDNull()
		{
			return DataRecord.IsDBNull(m_CategoryIDOrdinal);
		}
		
		public bool IsWizardDescriptionNull()
		{
			return DataRecord.IsDBNull(m_WizardDescriptionOrdinal);
		}
		
		public bool IsScriptActionDescriptionNull()
		{
			return DataRecord.IsDBNull(m_ScriptActionDescriptionOrdinal);
		}
		
		public bool IsRecordAffectedNull()
		{
			return DataRecord.IsDBNull(m_RecordAffectedOrdinal);
		}
		
		public bool IsProcessSummaryNull()
		{
			return DataRecord.IsDBNull(m_ProcessSummaryOrdinal);
		}
		
		/// <summary>
		/// The three Boolean flags have no check of this kind, so a DBNull in them can only be seen
		/// as an InvalidCastException from their getters.
		/// </summary>
		public bool IsRuleUnselectedReasonIDNull()
		{
			return DataRecord.IsDBNull(m_RuleUnselectedReasonIDOrdinal);
		}
		
		public bool IsRuleIntIDNull()
		{
			return DataRecord.IsDBNull(m_RuleIntIDOrdinal);
		}
		
		/// <summary>
		/// The three count columns each have their own check, because their getters throw on
		/// DBNull.
		/// </summary>
		public bool IsTotalTimesNull()
		{
			return DataRecord.IsDBNull(m_TotalTimesOrdinal);
		}
		
		public bool IsSelectedTimesNull()
		{
			return DataRecord.IsDBNull(m_SelectedTimesOrdinal);
		}
		
		public bool IsImplementedTimesNull()
		{
			return DataRecord.IsDBNull(m_ImplementedTimesOrdinal);
		}
		#endregion
	}
}

/*
 * Reads rule rows through a strongly typed reader. The constructor attaches a factory connection,
 * and a Select method sets CommandSelect and calls OpenReader. SetColumnOrdinals then records
 * where each named column sits, and the properties cast DataRecord values at those positions.
 * String, short and int getters wrap the cast failure caused by DBNull in StrongTypingException,
 * while the three bool getters let it through unwrapped. The IsXNull methods let callers check a
 * column before reading it.
 */
using System;
using System.Data;
using System.Data.OleDb;


using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	public class gp_tblRule_SelectAllDataReaderBase : StronglyTypedDataReader
	{
		#region Private Members

		// Ordinal properties
		protected int m_RuleIDOrdinal;
		/// <summary>
		/// Like every ordinal here, this defaults to 0 until SetColumnOrdinals runs for the opened
		/// result set.
		/// </summary>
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
		#endregion
		#region Constructors
		/// <summary>
		/// The connection made here is shared by every query this instance runs.
		/// </summary>
		public gp_tblRule_SelectAllDataReaderBase() 
		{
			DatabaseAccessObjectFactory daoFactory = CommonFactory.CreateDataObjectFactory();
			this.Connection = daoFactory.CreateConnection();
		}
		#endregion
		#region Public Properties

		// Field properties
		public string RuleID
		{
			get
			{
				try
				{
					// A DBNull RuleID fails the string cast and surfaces as StrongTypingException,
					// so guard reads with IsRuleIDNull.
					return (string)DataRecord[m_RuleIDOrdinal];
				}
				catch (InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
				}
			}
		}
		public short SortOrder
		{
			get
			{
				try
				{
					// The unboxing cast succeeds only if the column comes back as Int16. An Int32
					// value, for example, also throws InvalidCastException and is reported with
					// the same DBNull message.
					return (short)DataRecord[m_SortOrderOrdinal];
				}
				catch (InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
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
				catch (InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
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
				catch (InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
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
				catch (InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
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
				catch (InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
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
				catch (InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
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
				catch (InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
				}
			}
		}
		public bool HasToBeProcessed
		{
			get
			{
				// This getter is unwrapped, so DBNull raises InvalidCastException directly, and no
				// null-check method exists for this column.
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

		#endregion
		#region Column Ordinals

		/// <summary>
		/// The names must match the columns of the result set returned by the Select method that
		/// was called, because every getter relies on these positions.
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
		}

		#endregion
		#region Query Methods

		public bool SelectAll()
		{
			DatabaseAccessObjectFactory daoFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = daoFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_gp_tblRule_SelectAll_SelectAll";
			return OpenReader();
		}
		public bool SelectByQuery(Query queryDefinition)
		{
			DatabaseAccessObjectFactory daoFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = daoFactory.CreateCommand(Connection, CommandType.Text);

			// The default view name is assigned into the caller's Query object when its TableName
			// is empty, and it stays there after the call.
			if (queryDefinition.TableName.Length == 0) queryDefinition.TableName = "viewgp_tblRule_SelectAll";
			queryDefinition.BuildCommand(CommandSelect);
			return OpenReader();
		}
		public bool SelectByRuleID(string RuleID)
		{
			DatabaseAccessObjectFactory daoFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = daoFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_gp_tblRule_SelectAll_SelectByRuleID";

			// RuleID is passed as a Unicode parameter of size 50, and this new command replaces
			// any earlier CommandSelect.
			CommandSelect.Parameters.Add(daoFactory.CreateCommandParameter("@RuleID", OleDbType.VarWChar, 50, RuleID));
			return OpenReader();
		}

		#endregion
		#region Nullability Methods

		/// <summary>
		/// Null checks read the current record. HasToBeProcessed, IsProcessed and IsEnabled have no
		/// such method.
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
		#endregion
	}
}

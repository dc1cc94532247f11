/*
 * Strongly typed reader over the eleven rule columns, from RuleID to IsEnabled. The constructor
 * creates a connection from CommonFactory, and SelectAll, SelectByQuery and SelectByRuleID each
 * replace CommandSelect on that connection and return OpenReader's result. SetColumnOrdinals
 * caches each column's position by name. Every getter indexes DataRecord with its cached position,
 * so the getters depend on that hook having run for the current result set.
 */
using System;
using System.Data.OleDb;
using System.Data;
using RAD.AppFramework;
using RAD.AppFramework.QueryObjects;
using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.DataAccess.Readers;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
  
  public class viewtblRuleDataReaderBase : StronglyTypedDataReader
  {
                                                          
	/// <summary>
	/// All eleven ordinal fields start at zero and hold real positions only after SetColumnOrdinals
	/// runs.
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

  	/// <summary>
  	/// Creates one connection per reader, and every Select call builds its command on it.
  	/// </summary>
  	public viewtblRuleDataReaderBase()
	{
	  DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
	  Connection = factory.CreateConnection();
	}
	
	public string RuleID
	{
	  [System.Diagnostics.DebuggerStepThrough()]
	  get
	  {
		// Unboxing to string throws InvalidCastException on DBNull, and the catch turns it into
		// StrongTypingException so callers see one exception type. Call IsRuleIDNull first to
		// avoid the throw.
		try
		{
		  return (string) DataRecord[m_RuleIDOrdinal];
		}
		catch (InvalidCastException ex)
		{
		  throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
		}
	  }
	}

	public short SortOrder
	{
	  [System.Diagnostics.DebuggerStepThrough()]
	  get
	  {
		try
		{
		  // The unboxing to short succeeds only when the value is boxed as Int16. Any
		  // InvalidCastException, whether from DBNull or from another numeric type such as Int32,
		  // is reported with the DBNull message.
		  return (short) DataRecord[m_SortOrderOrdinal];
		}
		catch (InvalidCastException ex)
		{
		  throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
		}
	  }
	}

	public string Title
	{
	  [System.Diagnostics.DebuggerStepThrough()]
	  get
	  {
		try
		{
		  return (string) DataRecord[m_TitleOrdinal];
		}
		catch (InvalidCastException ex)
		{
		  throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
		}
	  }
	}

	public string Description
	{
	  [System.Diagnostics.DebuggerStepThrough()]
	  get
	  {
		try
		{
		  return (string) DataRecord[m_DescriptionOrdinal];
		}
		catch (InvalidCastException ex)
		{
		  throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
		}
	  }
	}

	public string ReasonURL
	{
	  [System.Diagnostics.DebuggerStepThrough()]
	  get
	  {
		try
		{
		  return (string) DataRecord[m_ReasonURLOrdinal];
		}
		catch (InvalidCastException ex)
		{
		  throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
		}
	  }
	}

	public int CategoryID
	{
	  [System.Diagnostics.DebuggerStepThrough()]
	  get
	  {
		try
		{
		  // Follows the same rule as SortOrder, but the value must be boxed as Int32.
		  return (int) DataRecord[m_CategoryIDOrdinal];
		}
		catch (InvalidCastException ex)
		{
		  throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
		}
	  }
	}

	public string WizardDescription
	{
	  [System.Diagnostics.DebuggerStepThrough()]
	  get
	  {
		try
		{
		  return (string) DataRecord[m_WizardDescriptionOrdinal];
		}
		catch (InvalidCastException ex)
		{
		  throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
		}
	  }
	}

	public string ScriptActionDescription
	{
	  [System.Diagnostics.DebuggerStepThrough()]
	  get
	  {
		try
		{
		  return (string) DataRecord[m_ScriptActionDescriptionOrdinal];
		}
		catch (InvalidCastException ex)
		{
		  throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
		}
	  }
	}

	/// <summary>
	/// The three bool getters have no try/catch and no IsNull helper, so a DBNull value escapes as
	/// a plain InvalidCastException.
	/// </summary>
	public bool HasToBeProcessed
	{
	  [System.Diagnostics.DebuggerStepThrough()]
	  get
	  {
		return (bool) DataRecord[m_HasToBeProcessedOrdinal];
	  }
	}

	public bool IsProcessed
	{
	  [System.Diagnostics.DebuggerStepThrough()]
	  get
	  {
		return (bool) DataRecord[m_IsProcessedOrdinal];
	  }
	}

	public bool IsEnabled
	{
	  [System.Diagnostics.DebuggerStepThrough()]
	  get
	  {
		return (bool) DataRecord[m_IsEnabledOrdinal];
	  }
	}


    /// <summary>
    /// Every one of these column names must be present in the result set, or GetOrdinal throws.
    /// Because positions are looked up by name, a query that returns the columns in a different
    /// order still reads correctly.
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


	public   bool SelectAll()
	  {
		DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();

		  CommandSelect = factory.CreateCommand(Connection, CommandType.StoredProcedure);

		  CommandSelect.CommandText = "gp_viewtblRule_SelectAll";

		  return OpenReader();
	  }

	public   bool SelectByQuery(Query queryDefinition)
	  {
		DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();

		CommandSelect = factory.CreateCommand(Connection, CommandType.Text);

		// An empty TableName is overwritten with the default view name on the caller's Query
		// object, which keeps that name afterwards.
		if (queryDefinition.TableName.Length == 0)
			queryDefinition.TableName = "viewviewtblRule";

		// BuildCommand writes the query text into CommandSelect, which is why the command type is
		// Text.
		queryDefinition.BuildCommand(CommandSelect);

		return OpenReader();
	  }

	public   bool SelectByRuleID(string RuleID)
	  {
		DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();

		  CommandSelect = factory.CreateCommand(Connection, CommandType.StoredProcedure);

		  CommandSelect.CommandText = "gp_viewtblRule_SelectByRuleID";

		  // Sends RuleID as a VarWChar value 50 wide.
		  CommandSelect.Parameters.Add(
			factory.CreateCommandParameter(
			"@RuleID", 
			OleDbType.VarWChar, 
			50, 
			RuleID));

		  return OpenReader();
	  }

	/// <summary>
	/// The eight IsNull checks use the same cached ordinals as the getters and let callers test for
	/// DBNull without triggering StrongTypingException.
	/// </summary>
	public   bool IsRuleIDNull() 
	{
	  return DataRecord.IsDBNull(m_RuleIDOrdinal);
	  }

	public   bool IsSortOrderNull() 
	{
	  return DataRecord.IsDBNull(m_SortOrderOrdinal);
	  }

	public   bool IsTitleNull() 
	{
	  return DataRecord.IsDBNull(m_TitleOrdinal);
	  }

	public   bool IsDescriptionNull() 
	{
	  return DataRecord.IsDBNull(m_DescriptionOrdinal);
	  }

	public   bool IsReasonURLNull() 
	{
	  return DataRecord.IsDBNull(m_ReasonURLOrdinal);
	  }

	public   bool IsCategoryIDNull() 
	{
	  return DataRecord.IsDBNull(m_CategoryIDOrdinal);
	  }

	public   bool IsWizardDescriptionNull() 
	{
	  return DataRecord.IsDBNull(m_WizardDescriptionOrdinal);
	  }

	public   bool IsScriptActionDescriptionNull() 
	{
	  return DataRecord.IsDBNull(m_ScriptActionDescriptionOrdinal);
	  }
 }
}

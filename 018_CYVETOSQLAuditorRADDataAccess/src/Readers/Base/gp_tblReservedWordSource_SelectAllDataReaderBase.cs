/*
 * Gives strongly typed, forward-reading access to KeywordSourceID and KeywordSourceDesc rows. The
 * constructor creates a connection from CommonFactory. Each Select method replaces CommandSelect
 * on that connection and returns OpenReader's result, and SetColumnOrdinals caches the column
 * positions that the getters use to index DataRecord.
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
  
  public class gp_tblReservedWordSource_SelectAllDataReaderBase : StronglyTypedDataReader
  {
                                                          
	/// <summary>
	/// Both ordinals stay zero until SetColumnOrdinals runs, so a getter called before then reads
	/// column 0.
	/// </summary>
	protected int m_KeywordSourceIDOrdinal;

	protected int m_KeywordSourceDescOrdinal;

  	public gp_tblReservedWordSource_SelectAllDataReaderBase()
	{
	  DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
	  Connection = factory.CreateConnection();
	}
	
	public int KeywordSourceID
	{
	  [System.Diagnostics.DebuggerStepThrough()]
	  get
	  {
		// Has no DBNull guard and no IsNull helper, so a null value throws InvalidCastException
		// from the unboxing cast.
		return (int) DataRecord[m_KeywordSourceIDOrdinal];
	  }
	}

	public string KeywordSourceDesc
	{
	  [System.Diagnostics.DebuggerStepThrough()]
	  get
	  {
		// Any InvalidCastException, whether from DBNull or from a value that is not a string, is
		// rewrapped as StrongTypingException. IsKeywordSourceDescNull can be checked first without
		// throwing.
		try
		{
		  return (string) DataRecord[m_KeywordSourceDescOrdinal];
		}
		catch (InvalidCastException ex)
		{
		  throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
		}
	  }
	}


    protected override void SetColumnOrdinals()
	{
	  // GetOrdinal throws if the result set lacks either column name.
	  m_KeywordSourceIDOrdinal = DataReader.GetOrdinal("KeywordSourceID");
	  m_KeywordSourceDescOrdinal = DataReader.GetOrdinal("KeywordSourceDesc");
	}


	public   bool SelectAll()
	  {
		DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();

		  CommandSelect = factory.CreateCommand(Connection, CommandType.StoredProcedure);

		  CommandSelect.CommandText = "gp_gp_tblReservedWordSource_SelectAll_SelectAll";

		  return OpenReader();
	  }

	public   bool SelectByQuery(Query queryDefinition)
	  {
		DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();

		CommandSelect = factory.CreateCommand(Connection, CommandType.Text);

		// An empty TableName is overwritten with the default view name on the caller's own Query
		// object.
		if (queryDefinition.TableName.Length == 0)
			queryDefinition.TableName = "viewgp_tblReservedWordSource_SelectAll";

		queryDefinition.BuildCommand(CommandSelect);

		return OpenReader();
	  }

	public   bool SelectByKeywordSourceID(int KeywordSourceID)
	  {
		DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();

		  CommandSelect = factory.CreateCommand(Connection, CommandType.StoredProcedure);

		  CommandSelect.CommandText = "gp_gp_tblReservedWordSource_SelectAll_SelectByKeywordSourceID";

		  CommandSelect.Parameters.Add(
			factory.CreateCommandParameter(
			"@KeywordSourceID", 
			OleDbType.Integer, 
			KeywordSourceID));

		  return OpenReader();
	  }

	public   bool IsKeywordSourceDescNull() 
	{
	  return DataRecord.IsDBNull(m_KeywordSourceDescOrdinal);
	  }
 }
}

namespace CYVETO.SQLAuditor.RAD.BusinessService.Base
{
  using System;
  using CYVETO.SQLAuditor.RAD.Common;
  using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;
  using global::RAD.AppFramework;
  using global::RAD.AppFramework.Data;
  using global::RAD.AppFramework.QueryObjects;
  
  /// <summary>
  /// Encapsulation of base service methods for the gp_tblRule_SelectAll table
  /// </summary>
  public abstract partial class gp_tblRule_SelectAllServiceBase : BusinessServiceObject
  {
    protected gp_tblRule_SelectAllDataAdapter m_gp_tblRule_SelectAllAdapter;
    /// <summary>
    /// Wraps a new factory connection and gives it to the adapter, so both share it.
    /// </summary>
    public gp_tblRule_SelectAllServiceBase()
    {
      // Set before the adapter is built, because the adapter takes DbConnection as it stands here.
      this.DbConnection = new DatabaseConnection(this.DataObjectFactory.CreateConnection());
      m_gp_tblRule_SelectAllAdapter = new gp_tblRule_SelectAllDataAdapter(DbConnection);
    }

    /// <summary>
    /// Joins the caller's connection and transaction instead of opening a new one.
    /// </summary>
    public gp_tblRule_SelectAllServiceBase(DatabaseConnection connection)
    {
      // Adopts the caller's connection and transaction for all later calls.
      UseConnectionAndTransaction(connection);
      // The adapter shares the adopted connection, so both act on one transaction.
      m_gp_tblRule_SelectAllAdapter = new gp_tblRule_SelectAllDataAdapter(connection);
    }

    /// <summary>
    /// Keeps connections coming from the one CommonFactory setup.
    /// </summary>
    protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
    {
      return CommonFactory.CreateDataObjectFactory();
    }

    /// <summary>
    /// Updates the database with all added, deleted and updated gp_tblRule_SelectAll records.
    /// </summary>
    /// <returns>
    /// The number of rows processed. This includes records that have been modified, added or deleted.
    /// </returns>
    public virtual int UpdateDataSet(CYVETO.SQLAuditor.RAD.Data.gp_tblRule_SelectAllDataSet dataSetUpdate)
    {
      // Rebinds the adapter each call, so it follows the service's current connection and
      // transaction.
      m_gp_tblRule_SelectAllAdapter.UseConnectionAndTransaction(DbConnection);

      // Update changes
      return m_gp_tblRule_SelectAllAdapter.Update(dataSetUpdate);
    }

    /// <summary>
    /// Gets all gp_tblRule_SelectAll records 
    /// </summary>
    /// <remarks>
    /// Returns all rows from the gp_tblRule_SelectAll table.
    /// </remarks>
    public virtual int GetAll(CYVETO.SQLAuditor.RAD.Data.gp_tblRule_SelectAllDataSet dataSetFill)
    {
      // Rebinds first, so reads see the shared transaction's state.
      m_gp_tblRule_SelectAllAdapter.UseConnectionAndTransaction(DbConnection);
      return m_gp_tblRule_SelectAllAdapter.Fill(dataSetFill);
    }

    /// <summary>
    /// Gets gp_tblRule_SelectAll records by RuleID 
    /// </summary>
    /// <remarks>
    /// Returns all rows from the gp_tblRule_SelectAll table that match the criteria '@RuleID'.
    /// </remarks>
    public virtual int GetByRuleID(CYVETO.SQLAuditor.RAD.Data.gp_tblRule_SelectAllDataSet dataSetFill, System.String RuleID)
    {
      // Rebinds first. RuleID is passed as a string, so callers convert any other key type
      // themselves.
      m_gp_tblRule_SelectAllAdapter.UseConnectionAndTransaction(DbConnection);
      return m_gp_tblRule_SelectAllAdapter.FillByRuleID(dataSetFill, RuleID);
    }

    /// <summary>
    /// Gets gp_tblRule_SelectAll records by specified query.
    /// </summary>
    /// <remarks>
    /// Dynamic queries are a powerful tool for retreiving ad-hoc data. Rather than adding multiple
    /// <strong>GetBy</strong> functions for a combination of fields, use a Query object to build  
    /// a dynamic WHERE clause and the set of parameters. This way, the same query can be used 
    /// to retrieve data. 
    /// </remarks>
    public virtual int GetByQuery(System.Data.DataSet dataSetFill, Query queryDefinition)
    {
      // Rebinds first. The built WHERE clause and parameters run on the current connection.
      m_gp_tblRule_SelectAllAdapter.UseConnectionAndTransaction(DbConnection);
      return m_gp_tblRule_SelectAllAdapter.FillByQuery(dataSetFill, queryDefinition);
    }
  }
}

namespace CYVETO.SQLAuditor.RAD.BusinessService.Base
{
  using System;
  using CYVETO.SQLAuditor.RAD.Common;
  using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;
  using global::RAD.AppFramework;
  using global::RAD.AppFramework.Data;
  using global::RAD.AppFramework.QueryObjects;
  
  /// <summary>
  /// Encapsulation of base service methods for the viewtblReservedWords table
  /// </summary>
  public abstract partial class viewtblReservedWordsServiceBase : BusinessServiceObject
  {
    protected viewtblReservedWordsDataAdapter m_viewtblReservedWordsAdapter;
    /// <summary>
    /// Wraps a new factory connection and gives it to the adapter, so both share it.
    /// </summary>
    public viewtblReservedWordsServiceBase()
    {
      // Set before the adapter is built, because the adapter takes DbConnection as it stands here.
      this.DbConnection = new DatabaseConnection(this.DataObjectFactory.CreateConnection());
      m_viewtblReservedWordsAdapter = new viewtblReservedWordsDataAdapter(DbConnection);
    }

    /// <summary>
    /// Joins the caller's connection and transaction instead of opening a new one.
    /// </summary>
    public viewtblReservedWordsServiceBase(DatabaseConnection connection)
    {
      // Adopts the caller's connection and transaction for all later calls.
      UseConnectionAndTransaction(connection);
      // The adapter shares the adopted connection, so both act on one transaction.
      m_viewtblReservedWordsAdapter = new viewtblReservedWordsDataAdapter(connection);
    }

    /// <summary>
    /// Connections come from the one CommonFactory setup.
    /// </summary>
    protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
    {
      return CommonFactory.CreateDataObjectFactory();
    }

    /// <summary>
    /// Updates the database with all added, deleted and updated viewtblReservedWords records.
    /// </summary>
    /// <returns>
    /// The number of rows processed. This includes records that have been modified, added or deleted.
    /// </returns>
    public virtual int UpdateDataSet(CYVETO.SQLAuditor.RAD.Data.viewtblReservedWordsDataSet dataSetUpdate)
    {
      // Rebinds the adapter each call, so it tracks the service's current connection and
      // transaction.
      m_viewtblReservedWordsAdapter.UseConnectionAndTransaction(DbConnection);

      // Update changes
      return m_viewtblReservedWordsAdapter.Update(dataSetUpdate);
    }

    /// <summary>
    /// Gets all viewtblReservedWords records 
    /// </summary>
    /// <remarks>
    /// Returns all rows from the viewtblReservedWords table.
    /// </remarks>
    public virtual int GetAll(CYVETO.SQLAuditor.RAD.Data.viewtblReservedWordsDataSet dataSetFill)
    {
      // Rebinds first, so reads run in the shared transaction.
      m_viewtblReservedWordsAdapter.UseConnectionAndTransaction(DbConnection);
      return m_viewtblReservedWordsAdapter.Fill(dataSetFill);
    }

    /// <summary>
    /// Gets viewtblReservedWords records by KeywordID 
    /// </summary>
    /// <remarks>
    /// Returns all rows from the viewtblReservedWords table that match the criteria '@KeywordID'.
    /// </remarks>
    public virtual int GetByKeywordID(CYVETO.SQLAuditor.RAD.Data.viewtblReservedWordsDataSet dataSetFill, System.String KeywordID)
    {
      // Rebinds first. KeywordID is passed as a string, so callers convert any other key type
      // themselves.
      m_viewtblReservedWordsAdapter.UseConnectionAndTransaction(DbConnection);
      return m_viewtblReservedWordsAdapter.FillByKeywordID(dataSetFill, KeywordID);
    }

    /// <summary>
    /// Gets viewtblReservedWords records by specified query.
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
      m_viewtblReservedWordsAdapter.UseConnectionAndTransaction(DbConnection);
      return m_viewtblReservedWordsAdapter.FillByQuery(dataSetFill, queryDefinition);
    }
  }
}

namespace CYVETO.SQLAuditor.RAD.BusinessService.Base
{
  using System;
  using CYVETO.SQLAuditor.RAD.Common;
  using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;
  using global::RAD.AppFramework;
  using global::RAD.AppFramework.Data;
  using global::RAD.AppFramework.QueryObjects;
  
  /// <summary>
  /// Encapsulation of base service methods for the viewschemaViews table
  /// </summary>
  public abstract partial class viewschemaViewsServiceBase : BusinessServiceObject
  {
    protected viewschemaViewsDataAdapter m_viewschemaViewsAdapter;
    /// <summary>
    /// Wraps a new factory connection and gives it to the adapter, so both share it.
    /// </summary>
    public viewschemaViewsServiceBase()
    {
      // Set before the adapter is built, because the adapter takes DbConnection as it stands here.
      this.DbConnection = new DatabaseConnection(this.DataObjectFactory.CreateConnection());
      m_viewschemaViewsAdapter = new viewschemaViewsDataAdapter(DbConnection);
    }

    /// <summary>
    /// Joins the caller's connection and transaction instead of opening a new one.
    /// </summary>
    public viewschemaViewsServiceBase(DatabaseConnection connection)
    {
      // Adopts the caller's connection and transaction for later calls.
      UseConnectionAndTransaction(connection);
      // The adapter shares this connection, so both act on one transaction.
      m_viewschemaViewsAdapter = new viewschemaViewsDataAdapter(connection);
    }

    /// <summary>
    /// Connections come from the one CommonFactory setup.
    /// </summary>
    protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
    {
      return CommonFactory.CreateDataObjectFactory();
    }

    /// <summary>
    /// Updates the database with all added, deleted and updated viewschemaViews records.
    /// </summary>
    /// <returns>
    /// The number of rows processed. This includes records that have been modified, added or deleted.
    /// </returns>
    public virtual int UpdateDataSet(CYVETO.SQLAuditor.RAD.Data.viewschemaViewsDataSet dataSetUpdate)
    {
      // Rebinds each call, so the adapter follows the service's current connection and
      // transaction.
      m_viewschemaViewsAdapter.UseConnectionAndTransaction(DbConnection);

      // Update changes
      return m_viewschemaViewsAdapter.Update(dataSetUpdate);
    }

    /// <summary>
    /// Gets all viewschemaViews records 
    /// </summary>
    /// <remarks>
    /// Returns all rows from the viewschemaViews table.
    /// </remarks>
    public virtual int GetAll(CYVETO.SQLAuditor.RAD.Data.viewschemaViewsDataSet dataSetFill)
    {
      // Rebinds first, so reads see the shared transaction's state.
      m_viewschemaViewsAdapter.UseConnectionAndTransaction(DbConnection);
      return m_viewschemaViewsAdapter.Fill(dataSetFill);
    }

    /// <summary>
    /// Gets viewschemaViews records by Owner And Name 
    /// </summary>
    /// <remarks>
    /// Returns all rows from the viewschemaViews table that match the criteria '@Owner AND @Name'.
    /// </remarks>
    public virtual int GetByOwnerAndName(CYVETO.SQLAuditor.RAD.Data.viewschemaViewsDataSet dataSetFill, System.String Owner, System.String Name)
    {
      // Rebinds first. Owner comes before Name, and swapping the two strings would compile without
      // error.
      m_viewschemaViewsAdapter.UseConnectionAndTransaction(DbConnection);
      return m_viewschemaViewsAdapter.FillByOwnerAndName(dataSetFill, Owner, Name);
    }

    /// <summary>
    /// Gets viewschemaViews records by specified query.
    /// </summary>
    /// <remarks>
    /// Dynamic queries are a powerful tool for retreiving ad-hoc data. Rather than adding multiple
    /// <strong>GetBy</strong> functions for a combination of fields, use a Query object to build  
    /// a dynamic WHERE clause and the set of parameters. This way, the same query can be used 
    /// to retrieve data. 
    /// </remarks>
    public virtual int GetByQuery(System.Data.DataSet dataSetFill, Query queryDefinition)
    {
      // Rebinds first. The built query runs on the current connection.
      m_viewschemaViewsAdapter.UseConnectionAndTransaction(DbConnection);
      return m_viewschemaViewsAdapter.FillByQuery(dataSetFill, queryDefinition);
    }
  }
}

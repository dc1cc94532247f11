namespace CYVETO.SQLAuditor.RAD.BusinessService.Base
{
  using System;
  using CYVETO.SQLAuditor.RAD.Common;
  using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;
  using global::RAD.AppFramework;
  using global::RAD.AppFramework.Data;
  using global::RAD.AppFramework.QueryObjects;
  
  /// <summary>
  /// Encapsulation of base service methods for the viewschemaTriggers table
  /// </summary>
  public abstract partial class viewschemaTriggersServiceBase : BusinessServiceObject
  {
    protected viewschemaTriggersDataAdapter m_viewschemaTriggersAdapter;
    /// <summary>
    /// Opens no connection itself. It wraps a new one from the data object factory and hands it to
    /// the adapter, so service and adapter share it.
    /// </summary>
    public viewschemaTriggersServiceBase()
    {
      // Must be assigned before the adapter is built, because the adapter takes DbConnection as it
      // stands at this point.
      this.DbConnection = new DatabaseConnection(this.DataObjectFactory.CreateConnection());
      m_viewschemaTriggersAdapter = new viewschemaTriggersDataAdapter(DbConnection);
    }

    /// <summary>
    /// Use this to join work already on the caller's connection and transaction instead of opening
    /// a separate one.
    /// </summary>
    public viewschemaTriggersServiceBase(DatabaseConnection connection)
    {
      // Adopts the caller's connection and transaction, so later calls run inside the caller's
      // unit of work.
      UseConnectionAndTransaction(connection);
      // The adapter gets the same connection object the service adopted, so both act on one
      // transaction.
      m_viewschemaTriggersAdapter = new viewschemaTriggersDataAdapter(connection);
    }

    /// <summary>
    /// Keeps every service on the one factory from CommonFactory, so all connections come from the
    /// same provider setup.
    /// </summary>
    protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
    {
      return CommonFactory.CreateDataObjectFactory();
    }

    /// <summary>
    /// Updates the database with all added, deleted and updated viewschemaTriggers records.
    /// </summary>
    /// <returns>
    /// The number of rows processed. This includes records that have been modified, added or deleted.
    /// </returns>
    public virtual int UpdateDataSet(CYVETO.SQLAuditor.RAD.Data.viewschemaTriggersDataSet dataSetUpdate)
    {
      // Rebinds the adapter on every call, so it follows whatever connection and transaction the
      // service holds now.
      m_viewschemaTriggersAdapter.UseConnectionAndTransaction(DbConnection);

      // Update changes
      return m_viewschemaTriggersAdapter.Update(dataSetUpdate);
    }

    /// <summary>
    /// Gets all viewschemaTriggers records 
    /// </summary>
    /// <remarks>
    /// Returns all rows from the viewschemaTriggers table.
    /// </remarks>
    public virtual int GetAll(CYVETO.SQLAuditor.RAD.Data.viewschemaTriggersDataSet dataSetFill)
    {
      // The same rebinding as in UpdateDataSet, so reads see uncommitted changes of the shared
      // transaction.
      m_viewschemaTriggersAdapter.UseConnectionAndTransaction(DbConnection);
      return m_viewschemaTriggersAdapter.Fill(dataSetFill);
    }

    /// <summary>
    /// Gets viewschemaTriggers records by TriggerOwner And TriggerName 
    /// </summary>
    /// <remarks>
    /// Returns all rows from the viewschemaTriggers table that match the criteria '@TriggerOwner AND @TriggerName'.
    /// </remarks>
    public virtual int GetByTriggerOwnerAndTriggerName(CYVETO.SQLAuditor.RAD.Data.viewschemaTriggersDataSet dataSetFill, System.String TriggerOwner, System.String TriggerName)
    {
      // Rebinds first, so the filtered read runs on the service's current connection.
      m_viewschemaTriggersAdapter.UseConnectionAndTransaction(DbConnection);
      return m_viewschemaTriggersAdapter.FillByTriggerOwnerAndTriggerName(dataSetFill, TriggerOwner, TriggerName);
    }

    /// <summary>
    /// Gets viewschemaTriggers records by specified query.
    /// </summary>
    /// <remarks>
    /// Dynamic queries are a powerful tool for retreiving ad-hoc data. Rather than adding multiple
    /// <strong>GetBy</strong> functions for a combination of fields, use a Query object to build  
    /// a dynamic WHERE clause and the set of parameters. This way, the same query can be used 
    /// to retrieve data. 
    /// </remarks>
    public virtual int GetByQuery(System.Data.DataSet dataSetFill, Query queryDefinition)
    {
      // Rebinds first. The query's WHERE clause and parameters run on the service's current
      // connection.
      m_viewschemaTriggersAdapter.UseConnectionAndTransaction(DbConnection);
      return m_viewschemaTriggersAdapter.FillByQuery(dataSetFill, queryDefinition);
    }
  }
}

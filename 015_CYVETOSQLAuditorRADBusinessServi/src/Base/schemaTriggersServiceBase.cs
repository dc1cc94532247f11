namespace CYVETO.SQLAuditor.RAD.BusinessService.Base
{
  using System;
  using CYVETO.SQLAuditor.RAD.Common;
  using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;
  using global::RAD.AppFramework;
  using global::RAD.AppFramework.Data;
  using global::RAD.AppFramework.QueryObjects;
  
  /// <summary>
  /// Encapsulation of base service methods for the schemaTriggers table
  /// </summary>
  public abstract partial class schemaTriggersServiceBase : BusinessServiceObject
  {
    protected schemaTriggersDataAdapter m_schemaTriggersAdapter;
    /// <summary>
    /// Wraps a new connection from the factory and passes it to the adapter, so service and adapter
    /// share it.
    /// </summary>
    public schemaTriggersServiceBase()
    {
      // Assigned before the adapter is built, because the adapter takes DbConnection as it stands
      // at this point.
      this.DbConnection = new DatabaseConnection(this.DataObjectFactory.CreateConnection());
      m_schemaTriggersAdapter = new schemaTriggersDataAdapter(DbConnection);
    }

    /// <summary>
    /// Lets a caller run this service inside the caller's existing connection and transaction.
    /// </summary>
    public schemaTriggersServiceBase(DatabaseConnection connection)
    {
      // Adopts the caller's connection and transaction, so work joins the caller's unit of work.
      UseConnectionAndTransaction(connection);
      // The adapter gets the same connection object, so both act on one transaction.
      m_schemaTriggersAdapter = new schemaTriggersDataAdapter(connection);
    }

    /// <summary>
    /// All services draw connections from the one CommonFactory setup.
    /// </summary>
    protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
    {
      return CommonFactory.CreateDataObjectFactory();
    }

    /// <summary>
    /// Updates the database with all added, deleted and updated schemaTriggers records.
    /// </summary>
    /// <returns>
    /// The number of rows processed. This includes records that have been modified, added or deleted.
    /// </returns>
    public virtual int UpdateDataSet(CYVETO.SQLAuditor.RAD.Data.schemaTriggersDataSet dataSetUpdate)
    {
      // Rebinds the adapter each call, so it follows the service's current connection and
      // transaction.
      m_schemaTriggersAdapter.UseConnectionAndTransaction(DbConnection);

      // Update changes
      return m_schemaTriggersAdapter.Update(dataSetUpdate);
    }

    /// <summary>
    /// Gets all schemaTriggers records 
    /// </summary>
    /// <remarks>
    /// Returns all rows from the schemaTriggers table.
    /// </remarks>
    public virtual int GetAll(CYVETO.SQLAuditor.RAD.Data.schemaTriggersDataSet dataSetFill)
    {
      // Rebinds first, so reads run in the same transaction as pending updates.
      m_schemaTriggersAdapter.UseConnectionAndTransaction(DbConnection);
      return m_schemaTriggersAdapter.Fill(dataSetFill);
    }

    /// <summary>
    /// Gets schemaTriggers records by TriggerOwner And TriggerName 
    /// </summary>
    /// <remarks>
    /// Returns all rows from the schemaTriggers table that match the criteria '@TriggerOwner AND @TriggerName'.
    /// </remarks>
    public virtual int GetByTriggerOwnerAndTriggerName(CYVETO.SQLAuditor.RAD.Data.schemaTriggersDataSet dataSetFill, System.String TriggerOwner, System.String TriggerName)
    {
      // Rebinds first, so the owner and name filter runs on the current connection.
      m_schemaTriggersAdapter.UseConnectionAndTransaction(DbConnection);
      return m_schemaTriggersAdapter.FillByTriggerOwnerAndTriggerName(dataSetFill, TriggerOwner, TriggerName);
    }

    /// <summary>
    /// Gets schemaTriggers records by specified query.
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
      m_schemaTriggersAdapter.UseConnectionAndTransaction(DbConnection);
      return m_schemaTriggersAdapter.FillByQuery(dataSetFill, queryDefinition);
    }
  }
}

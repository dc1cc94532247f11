namespace CYVETO.SQLAuditor.RAD.BusinessService.Base
{
  using CYVETO.SQLAuditor.RAD.Common;
  using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;
  using global::RAD.AppFramework;
  using global::RAD.AppFramework.Data;
  using global::RAD.AppFramework.QueryObjects;
  
  /// <summary>
  /// Encapsulation of base service methods for the schemaColumns table
  /// </summary>
  public abstract partial class schemaColumnsServiceBase : BusinessServiceObject
  {
    protected schemaColumnsDataAdapter m_schemaColumnsAdapter;
    /// <summary>
    /// Wraps a new factory connection and gives it to the adapter, so both share it.
    /// </summary>
    public schemaColumnsServiceBase()
    {
      // Set before the adapter is built, because the adapter takes DbConnection as it stands here.
      this.DbConnection = new DatabaseConnection(this.DataObjectFactory.CreateConnection());
      m_schemaColumnsAdapter = new schemaColumnsDataAdapter(DbConnection);
    }

    /// <summary>
    /// Joins the caller's connection and transaction instead of opening a new one.
    /// </summary>
    public schemaColumnsServiceBase(DatabaseConnection connection)
    {
      // Adopts the caller's connection and transaction for later calls.
      UseConnectionAndTransaction(connection);
      // The adapter shares this connection, so both act on one transaction.
      m_schemaColumnsAdapter = new schemaColumnsDataAdapter(connection);
    }

    /// <summary>
    /// Connections come from the one CommonFactory setup.
    /// </summary>
    protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
    {
      return CommonFactory.CreateDataObjectFactory();
    }

    /// <summary>
    /// Updates the database with all added, deleted and updated schemaColumns records.
    /// </summary>
    /// <returns>
    /// The number of rows processed. This includes records that have been modified, added or deleted.
    /// </returns>
    public virtual int UpdateDataSet(CYVETO.SQLAuditor.RAD.Data.schemaColumnsDataSet dataSetUpdate)
    {
      // Rebinds each call, so the adapter follows the service's current connection and
      // transaction.
      m_schemaColumnsAdapter.UseConnectionAndTransaction(DbConnection);

      // Update changes
      return m_schemaColumnsAdapter.Update(dataSetUpdate);
    }

    /// <summary>
    /// Gets all schemaColumns records 
    /// </summary>
    /// <remarks>
    /// Returns all rows from the schemaColumns table.
    /// </remarks>
    public virtual int GetAll(CYVETO.SQLAuditor.RAD.Data.schemaColumnsDataSet dataSetFill)
    {
      // Rebinds first, so reads see the shared transaction's state.
      m_schemaColumnsAdapter.UseConnectionAndTransaction(DbConnection);
      return m_schemaColumnsAdapter.Fill(dataSetFill);
    }

    /// <summary>
    /// Gets schemaColumns records by specified query.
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
      m_schemaColumnsAdapter.UseConnectionAndTransaction(DbConnection);
      return m_schemaColumnsAdapter.FillByQuery(dataSetFill, queryDefinition);
    }
  }
}

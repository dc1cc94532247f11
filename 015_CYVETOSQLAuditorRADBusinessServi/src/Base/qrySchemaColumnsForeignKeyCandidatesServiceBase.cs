namespace CYVETO.SQLAuditor.RAD.BusinessService.Base
{
  using CYVETO.SQLAuditor.RAD.Common;
  using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;
  using global::RAD.AppFramework;
  using global::RAD.AppFramework.Data;
  using global::RAD.AppFramework.QueryObjects;
  
  /// <summary>
  /// Encapsulation of base service methods for the qrySchemaColumnsForeignKeyCandidates table
  /// </summary>
  public abstract partial class qrySchemaColumnsForeignKeyCandidatesServiceBase : BusinessServiceObject
  {
    protected qrySchemaColumnsForeignKeyCandidatesDataAdapter m_qrySchemaColumnsForeignKeyCandidatesAdapter;
    /// <summary>
    /// Wraps a new factory connection and gives it to the adapter, so both share it.
    /// </summary>
    public qrySchemaColumnsForeignKeyCandidatesServiceBase()
    {
      // Set before the adapter is built, because the adapter takes DbConnection as it stands here.
      this.DbConnection = new DatabaseConnection(this.DataObjectFactory.CreateConnection());
      m_qrySchemaColumnsForeignKeyCandidatesAdapter = new qrySchemaColumnsForeignKeyCandidatesDataAdapter(DbConnection);
    }

    /// <summary>
    /// Joins the caller's connection and transaction instead of opening a new one.
    /// </summary>
    public qrySchemaColumnsForeignKeyCandidatesServiceBase(DatabaseConnection connection)
    {
      // Adopts the caller's connection and transaction for all later calls.
      UseConnectionAndTransaction(connection);
      // The adapter shares the adopted connection, so both act on one transaction.
      m_qrySchemaColumnsForeignKeyCandidatesAdapter = new qrySchemaColumnsForeignKeyCandidatesDataAdapter(connection);
    }

    /// <summary>
    /// Keeps connections coming from the one CommonFactory setup.
    /// </summary>
    protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
    {
      return CommonFactory.CreateDataObjectFactory();
    }

    /// <summary>
    /// Updates the database with all added, deleted and updated qrySchemaColumnsForeignKeyCandidates records.
    /// </summary>
    /// <returns>
    /// The number of rows processed. This includes records that have been modified, added or deleted.
    /// </returns>
    public virtual int UpdateDataSet(CYVETO.SQLAuditor.RAD.Data.qrySchemaColumnsForeignKeyCandidatesDataSet dataSetUpdate)
    {
      // Rebinds the adapter each call, so it tracks the service's current connection and
      // transaction.
      m_qrySchemaColumnsForeignKeyCandidatesAdapter.UseConnectionAndTransaction(DbConnection);

      // Update changes
      return m_qrySchemaColumnsForeignKeyCandidatesAdapter.Update(dataSetUpdate);
    }

    /// <summary>
    /// Gets all qrySchemaColumnsForeignKeyCandidates records 
    /// </summary>
    /// <remarks>
    /// Returns all rows from the qrySchemaColumnsForeignKeyCandidates table.
    /// </remarks>
    public virtual int GetAll(CYVETO.SQLAuditor.RAD.Data.qrySchemaColumnsForeignKeyCandidatesDataSet dataSetFill)
    {
      // Rebinds first, so reads see the shared transaction's state.
      m_qrySchemaColumnsForeignKeyCandidatesAdapter.UseConnectionAndTransaction(DbConnection);
      return m_qrySchemaColumnsForeignKeyCandidatesAdapter.Fill(dataSetFill);
    }

    /// <summary>
    /// Gets qrySchemaColumnsForeignKeyCandidates records by specified query.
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
      m_qrySchemaColumnsForeignKeyCandidatesAdapter.UseConnectionAndTransaction(DbConnection);
      return m_qrySchemaColumnsForeignKeyCandidatesAdapter.FillByQuery(dataSetFill, queryDefinition);
    }
  }
}

namespace CYVETO.SQLAuditor.RAD.BusinessService.Base
{
  using System;
  using CYVETO.SQLAuditor.RAD.Common;
  using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;
  using global::RAD.AppFramework;
  using global::RAD.AppFramework.Data;
  using global::RAD.AppFramework.QueryObjects;
  
  /// <summary>
  /// Encapsulation of base service methods for the gp_schemaConstraints_SelectAll table
  /// </summary>
  public abstract partial class gp_schemaConstraints_SelectAllServiceBase : BusinessServiceObject
  {
    protected gp_schemaConstraints_SelectAllDataAdapter m_gp_schemaConstraints_SelectAllAdapter;
    /// <summary>
    /// Wraps a new factory connection and gives it to the adapter, so both share it.
    /// </summary>
    public gp_schemaConstraints_SelectAllServiceBase()
    {
      // Set before the adapter is built, because the adapter takes DbConnection as it stands here.
      this.DbConnection = new DatabaseConnection(this.DataObjectFactory.CreateConnection());
      m_gp_schemaConstraints_SelectAllAdapter = new gp_schemaConstraints_SelectAllDataAdapter(DbConnection);
    }

    /// <summary>
    /// Joins the caller's connection and transaction instead of opening a new one.
    /// </summary>
    public gp_schemaConstraints_SelectAllServiceBase(DatabaseConnection connection)
    {
      // Adopts the caller's connection and transaction, so work joins the caller's unit of work.
      UseConnectionAndTransaction(connection);
      // The adapter shares the adopted connection, so both act on one transaction.
      m_gp_schemaConstraints_SelectAllAdapter = new gp_schemaConstraints_SelectAllDataAdapter(connection);
    }

    /// <summary>
    /// Connections come from the one CommonFactory setup.
    /// </summary>
    protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
    {
      return CommonFactory.CreateDataObjectFactory();
    }

    /// <summary>
    /// Updates the database with all added, deleted and updated gp_schemaConstraints_SelectAll records.
    /// </summary>
    /// <returns>
    /// The number of rows processed. This includes records that have been modified, added or deleted.
    /// </returns>
    public virtual int UpdateDataSet(CYVETO.SQLAuditor.RAD.Data.gp_schemaConstraints_SelectAllDataSet dataSetUpdate)
    {
      // Rebinds the adapter each call, so it tracks the service's current connection and
      // transaction.
      m_gp_schemaConstraints_SelectAllAdapter.UseConnectionAndTransaction(DbConnection);

      // Update changes
      return m_gp_schemaConstraints_SelectAllAdapter.Update(dataSetUpdate);
    }

    /// <summary>
    /// Gets all gp_schemaConstraints_SelectAll records 
    /// </summary>
    /// <remarks>
    /// Returns all rows from the gp_schemaConstraints_SelectAll table.
    /// </remarks>
    public virtual int GetAll(CYVETO.SQLAuditor.RAD.Data.gp_schemaConstraints_SelectAllDataSet dataSetFill)
    {
      // Rebinds first, so reads run in the same transaction as pending updates.
      m_gp_schemaConstraints_SelectAllAdapter.UseConnectionAndTransaction(DbConnection);
      return m_gp_schemaConstraints_SelectAllAdapter.Fill(dataSetFill);
    }

    /// <summary>
    /// Gets gp_schemaConstraints_SelectAll records by TableName And TableOwner And ConstraintName 
    /// </summary>
    /// <remarks>
    /// Returns all rows from the gp_schemaConstraints_SelectAll table that match the criteria '@TableName AND @TableOwner AND @ConstraintName'.
    /// </remarks>
    public virtual int GetByTableNameAndTableOwnerAndConstraintName(CYVETO.SQLAuditor.RAD.Data.gp_schemaConstraints_SelectAllDataSet dataSetFill, System.String TableName, System.String TableOwner, System.String ConstraintName)
    {
      // Rebinds first. The three key strings go to the adapter in the order TableName, TableOwner,
      // ConstraintName, and swapping the owner and name arguments would compile without error.
      m_gp_schemaConstraints_SelectAllAdapter.UseConnectionAndTransaction(DbConnection);
      return m_gp_schemaConstraints_SelectAllAdapter.FillByTableNameAndTableOwnerAndConstraintName(dataSetFill, TableName, TableOwner, ConstraintName);
    }

    /// <summary>
    /// Gets gp_schemaConstraints_SelectAll records by specified query.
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
      m_gp_schemaConstraints_SelectAllAdapter.UseConnectionAndTransaction(DbConnection);
      return m_gp_schemaConstraints_SelectAllAdapter.FillByQuery(dataSetFill, queryDefinition);
    }
  }
}

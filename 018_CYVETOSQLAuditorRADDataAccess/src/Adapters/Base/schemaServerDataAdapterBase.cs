/*
 * Maps the schemaServer table to stored procedures. The constructor names the insert, update,
 * delete and select-all procedures and maps the adapter's default "Table" result to
 * "schemaServer". The Add*CommandParameters overrides describe each procedure's parameters, and
 * Update builds the three change commands on its first call and reuses them afterwards. Fill,
 * FillByQuery and FillByServerName each build a fresh select command on DbConnection and hand it
 * to LoadFromCommand. A change to an insert, update or delete name takes effect only if made
 * before the first Update, because that call caches the commands.
 */
using System;
using System.Data.OleDb;
using System.Data;
using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
  
  public abstract class schemaServerDataAdapterBase : DataAccessObject
  {

    /// <summary>
    /// Runs the parameterless constructor first so the command names and table mapping are in
    /// place, then attaches the given connection and its transaction through
    /// UseConnectionAndTransaction.
    /// </summary>
    protected schemaServerDataAdapterBase(DatabaseConnection dbconnection) 
      : this()
    {
      UseConnectionAndTransaction(dbconnection);
    }


    /// <summary>
    /// Procedure used by FillByServerName; it is read on every call, so a subclass may replace it
    /// at any time.
    /// </summary>
    protected string SelectByServerNameCommandName = "gp_schemaServer_SelectByServerName";

	/// <summary>
	/// Assigns the procedure names that Update and Fill read later. The table mapping makes rows
	/// from the adapter's default source table "Table" land in, and be written from, the DataSet
	/// table named "schemaServer".
	/// </summary>
	public schemaServerDataAdapterBase()
	{
	  InsertCommandName = "gp_schemaServer_Insert";
	  UpdateCommandName = "gp_schemaServer_Update";
	  DeleteCommandName = "gp_schemaServer_Delete";
	  SelectAllCommandName = "gp_schemaServer_SelectAll";

	  Adapter.TableMappings.Add("Table", "schemaServer");
	}

    #region Create Data Object Factory

    /// <summary>
    /// Supplies the factory built by CommonFactory; the base class decides when this is called.
    /// </summary>
    protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
    {
      return CommonFactory.CreateDataObjectFactory();
    }

    #endregion
    #region AddInsertParameters 

    /// <summary>
    /// Calls the base first, so any parameters it adds come before these. The sixteen parameters
    /// follow the column order ServerName through ProcessID. Text columns are 255 wide except
    /// Edition, which is 128, and flags go as OleDbType.Boolean. If the provider binds by position,
    /// as OLE DB does, adding or reordering a column here needs the same change in
    /// AddUpdateCommandParameters and in the procedure.
    /// </summary>
    protected override void AddInsertCommandParameters(IDbCommand insertCommand)
    {
      base.AddInsertCommandParameters(insertCommand);

      insertCommand.Parameters.Add(
        DataObjectFactory.CreateCommandParameter(
        "@ServerName", 
        "ServerName", 
        OleDbType.VarWChar, 
        255));
      insertCommand.Parameters.Add(
        DataObjectFactory.CreateCommandParameter(
        "@Edition", 
        "Edition", 
        OleDbType.VarWChar, 
        128));
      insertCommand.Parameters.Add(
        DataObjectFactory.CreateCommandParameter(
        "@EngineEdition", 
        "EngineEdition", 
        OleDbType.Integer));
      insertCommand.Parameters.Add(
        DataObjectFactory.CreateCommandParameter(
        "@ProductLevel", 
        "ProductLevel", 
        OleDbType.VarWChar, 
        255));
      insertCommand.Parameters.Add(
        DataObjectFactory.CreateCommandParameter(
        "@ProductVersion", 
        "ProductVersion", 
        OleDbType.VarWChar, 
        255));
      insertCommand.Parameters.Add(
        DataObjectFactory.CreateCommandParameter(
        "@MachineName", 
        "MachineName", 
        OleDbType.VarWChar, 
        255));
      insertCommand.Parameters.Add(
        DataObjectFactory.CreateCommandParameter(
        "@InstanceName", 
        "InstanceName", 
        OleDbType.VarWChar, 
        255));
      insertCommand.Parameters.Add(
        DataObjectFactory.CreateCommandParameter(
        "@Collation", 
        "Collation", 
        OleDbType.VarWChar, 
        255));
      insertCommand.Parameters.Add(
        DataObjectFactory.CreateCommandParameter(
        "@IsClustered", 
        "IsClustered", 
        OleDbType.Boolean));
      insertCommand.Parameters.Add(
        DataObjectFactory.CreateCommandParameter(
        "@IsFullTextInstalled", 
        "IsFullTextInstalled", 
        OleDbType.Boolean));
      insertCommand.Parameters.Add(
        DataObjectFactory.CreateCommandParameter(
        "@IsIntegratedSecurityOnly", 
        "IsIntegratedSecurityOnly", 
        OleDbType.Boolean));
      insertCommand.Parameters.Add(
        DataObjectFactory.CreateCommandParameter(
        "@IsSingleUser", 
        "IsSingleUser", 
        OleDbType.Boolean));
      insertCommand.Parameters.Add(
        DataObjectFactory.CreateCommandParameter(
        "@IsSyncWithBackup", 
        "IsSyncWithBackup", 
        OleDbType.Boolean));
      insertCommand.Parameters.Add(
        DataObjectFactory.CreateCommandParameter(
        "@LicenseType", 
        "LicenseType", 
        OleDbType.VarWChar, 
        255));
      insertCommand.Parameters.Add(
        DataObjectFactory.CreateCommandParameter(
        "@NumLicenses", 
        "NumLicenses", 
        OleDbType.Integer));
      insertCommand.Parameters.Add(
        DataObjectFactory.CreateCommandParameter(
        "@ProcessID", 
        "ProcessID", 
        OleDbType.Integer));
    }

    #endregion
    #region AddUpdateParameters

    protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
    {
      base.AddUpdateCommandParameters(updateCommand);

      updateCommand.Parameters.Add(
        DataObjectFactory.CreateCommandParameter(
        "@ServerNameOriginal", 
        "ServerName", 
        OleDbType.VarWChar, 
        255, 
        DataRowVersion.Original));
      updateCommand.Parameters.Add(
        DataObjectFactory.CreateCommandParameter(
        "@ServerName", 
        "ServerName", 
        OleDbType.VarWChar, 
        255));
      updateCommand.Parameters.Add(
        DataObjectFactory.CreateCommandParameter(
        "@Edition", 
        "Edition", 
        OleDbType.VarWChar, 
        128));
      updateCommand.Parameters.Add(
        DataObjectFactory.CreateCommandParameter(
        "@EngineEdition", 
        "EngineEdition", 
        OleDbType.Integer));
      updateCommand.Parameters.Add(
        DataObjectFactory.CreateCommandParameter(
        "@ProductLevel", 
        "ProductLevel", 
        OleDbType.VarWChar, 
        255));
      updateCommand.Parameters.Add(
        DataObjectFactory.CreateCommandParameter(
        "@ProductVersion", 
        "ProductVersion", 
        OleDbType.VarWChar, 
        255));
      updateCommand.Parameters.Add(
        DataObjectFactory.CreateCommandParameter(
        "@MachineName", 
        "MachineName", 
        OleDbType.VarWChar, 
        255));
      updateCommand.Parameters.Add(
        DataObjectFactory.CreateCommandParameter(
        "@InstanceName", 
        "InstanceName", 
        OleDbType.VarWChar, 
        255));
      updateCommand.Parameters.Add(
        DataObjectFactory.CreateCommandParameter(
        "@Collation", 
        "Collation", 
        OleDbType.VarWChar, 
        255));
      updateCommand.Parameters.Add(
        DataObjectFactory.CreateCommandParameter(
        "@IsClustered", 
        "IsClustered", 
        OleDbType.Boolean));
      updateCommand.Parameters.Add(
        DataObjectFactory.CreateCommandParameter(
        "@IsFullTextInstalled", 
        "IsFullTextInstalled", 
        OleDbType.Boolean));
      updateCommand.Parameters.Add(
        DataObjectFactory.CreateCommandParameter(
        "@IsIntegratedSecurityOnly", 
        "IsIntegratedSecurityOnly", 
        OleDbType.Boolean));
      updateCommand.Parameters.Add(
        DataObjectFactory.CreateCommandParameter(
        "@IsSingleUser", 
        "IsSingleUser", 
        OleDbType.Boolean));
      updateCommand.Parameters.Add(
        DataObjectFactory.CreateCommandParameter(
        "@IsSyncWithBackup", 
        "IsSyncWithBackup", 
        OleDbType.Boolean));
      updateCommand.Parameters.Add(
        DataObjectFactory.CreateCommandParameter(
        "@LicenseType", 
        "LicenseType", 
        OleDbType.VarWChar, 
        255));
      updateCommand.Parameters.Add(
        DataObjectFactory.CreateCommandParameter(
        "@NumLicenses", 
        "NumLicenses", 
        OleDbType.Integer));
      updateCommand.Parameters.Add(
        DataObjectFactory.CreateCommandParameter(
        "@ProcessID", 
        "ProcessID", 
        OleDbType.Integer));
    }

    #endregion
    #region AddDeleteParameters

    /// <summary>
    /// Only ServerName is sent, so the delete procedure receives nothing but that column to find
    /// the row.
    /// </summary>
    protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
    {
      base.AddDeleteCommandParameters(deleteCommand);

      deleteCommand.Parameters.Add(
        DataObjectFactory.CreateCommandParameter(
        "@ServerName", 
        "ServerName", 
        OleDbType.VarWChar, 
        255));
    }

    #endregion
    #region Update 

    /// <summary>
    /// Returns the base count plus the rows the adapter reports as applied; for example, 0 from the
    /// base and 3 changed rows give 3. The connection is opened before Adapter.Update and closed in
    /// the finally block whether or not the update throws.
    /// </summary>
    public override int Update(DataSet dataSetUpdate)
    {
      int returnValue = base.Update(dataSetUpdate);

      // A null insert command marks the first call. All three commands are built together here, so
      // the presence of the insert command stands for the other two.
      if ( AdapterCommands.InsertCommand == null )
      {
        DbConnection.Open();

        IDbCommand insertCommand = 
          DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
        insertCommand.CommandText = InsertCommandName;
        // FirstReturnedRecord copies the first row the procedure returns back into the DataRow, so
        // values the database sets during an insert or update reach the DataSet.
        insertCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;

        AddInsertCommandParameters(insertCommand);
  
        AdapterCommands.InsertCommand = insertCommand;
  
        IDbCommand updateCommand = 
          DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
        updateCommand.CommandText = UpdateCommandName;
        updateCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
  
        AddUpdateCommandParameters(updateCommand);
  
        AdapterCommands.UpdateCommand = updateCommand;
  
        IDbCommand deleteCommand = 
          DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
        deleteCommand.CommandText = DeleteCommandName;
  
        AddDeleteCommandParameters(deleteCommand);
  
        AdapterCommands.DeleteCommand = deleteCommand;

      }
      else
      {
        // Later calls reuse the cached commands but rebind each one to DbConnection's current
        // connection and transaction. Without this, a transaction begun after the first Update
        // would not cover the new writes.
        DbConnection.Open();

        AdapterCommands.InsertCommand.Connection = (IDbConnection)DbConnection.Connection;
        AdapterCommands.InsertCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
        AdapterCommands.UpdateCommand.Connection = (IDbConnection)DbConnection.Connection;
        AdapterCommands.UpdateCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
        AdapterCommands.DeleteCommand.Connection = (IDbConnection)DbConnection.Connection;
        AdapterCommands.DeleteCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
      }

      try
      {
        // Adapter.Update(DataSet) works on the "schemaServer" table through the constructor's
        // mapping and runs the insert, update or delete command according to each row's state.
        returnValue += 
          Adapter.Update(dataSetUpdate);
      }
      finally
      {
        DbConnection.Close();
      }

      return returnValue;
    }

    #endregion 
    #region Fill

    /// <summary>
    /// Adds the rows loaded by the select-all procedure to whatever base.Fill reports. A new
    /// command is made on every call, unlike the change commands that Update caches.
    /// </summary>
    public override int Fill(DataSet dataSetFill)
    {
      int returnValue = base.Fill(dataSetFill);

      IDbCommand command = 
        DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
      command.CommandText = SelectAllCommandName;

      return returnValue + LoadFromCommand(dataSetFill, command);
    }

    #endregion
    #region FillByQuery

    public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
    {
      // A null query fails here with ArgumentNullException, before any command exists.
      if ( queryDefinition == null )
        throw new ArgumentNullException("queryDefinition");

      IDbCommand command = 
        DataObjectFactory.CreateCommand(DbConnection, CommandType.Text);

      // An empty TableName is replaced by "viewschemaServer" on the caller's own Query object, so
      // the default stays set if that object is reused.
      if (queryDefinition.TableName.Length == 0)
        queryDefinition.TableName = "viewschemaServer";

      // The query writes its own text into the command, which is why the command type is Text
      // rather than StoredProcedure.
      queryDefinition.BuildCommand(command);

      return LoadFromCommand(dataSetFill, command);
    }

    #endregion 
    #region FillByServerName Method

    public int FillByServerName(DataSet dataSetFill, string ServerName)
    {
      IDbCommand command = 
        DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
      command.CommandText = SelectByServerNameCommandName;

      command.Parameters.Add(
        DataObjectFactory.CreateCommandParameter(
        "@ServerName", 
        OleDbType.VarWChar, 
        255, 
        ServerName));
      
      return LoadFromCommand(dataSetFill, command);
    }

    #endregion
  }

}

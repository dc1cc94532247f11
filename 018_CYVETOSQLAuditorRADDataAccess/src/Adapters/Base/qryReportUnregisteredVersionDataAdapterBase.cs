/*
 * Moves rows between the qryReportUnregisteredVersion table of a DataSet and the database: Fill
 * and FillByQuery load rows, and Update writes changed rows back through stored procedures. The
 * constructor records the insert, update, delete and select-all procedure names and maps the
 * adapter's default "Table" to qryReportUnregisteredVersion. Update builds its three write
 * commands on its first call, from those names and the Add…CommandParameters overrides, and on
 * later calls only rebinds them to the current connection and transaction. Update and Fill add the
 * row counts from the base methods they call to their own counts.
 */
using System;
using System.Data;
using System.Data.OleDb;
using System.Data.SqlClient;
using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
  #region qryReportUnregisteredVersion DataAdapter Base Class

  public abstract class qryReportUnregisteredVersionDataAdapterBase : DataAccessObject
  {
    #region Constructors

    /// <summary>
    /// Chains to the parameterless constructor first, so the procedure names and the table mapping
    /// are in place before the given connection and transaction are adopted.
    /// </summary>
    protected qryReportUnregisteredVersionDataAdapterBase(DatabaseConnection dbconnection) : this()
    {
      UseConnectionAndTransaction(dbconnection);
    }
    #endregion //Constructors

    protected string SelectByCommandName = "gp_qryReportUnregisteredVersion_SelectBy";

    #region Constructor

    public qryReportUnregisteredVersionDataAdapterBase()
    {
      //Define the stored procedures to use to perform updates
      InsertCommandName    = "gp_qryReportUnregisteredVersion_Insert";
      UpdateCommandName    = "gp_qryReportUnregisteredVersion_Update";
      DeleteCommandName    = "gp_qryReportUnregisteredVersion_Delete";
      SelectAllCommandName = "gp_qryReportUnregisteredVersion_SelectAll";

      //Define the table mappings
      //This will match columns to the generated dataset
      Adapter.TableMappings.Add("Table", "qryReportUnregisteredVersion");		
    }

    #endregion //Constructor

    #region DataObjectFactory Methods

    /// <summary>
    /// Hands back the factory from the common assembly; every command and parameter in this class
    /// is created through DataObjectFactory.
    /// </summary>
    protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
    {
      return CYVETO.SQLAuditor.RAD.Common.CommonFactory.CreateDataObjectFactory();
    }

    #endregion //DataObjectFactory Methods

    #region AddCommandParameters Methods

    protected override void AddInsertCommandParameters(IDbCommand insertCommand)
    {
      base.AddInsertCommandParameters(insertCommand);
      // Each parameter is tied to the DataRow column of the same name, so the procedure's @-names
      // must match these. The declared sizes are 50 or 255 for text, and Summary is given no size.
      insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@CategoryID", "CategoryID", OleDbType.Integer));
      insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@CategoryName", "CategoryName", OleDbType.VarWChar, 50));
      insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 255));
      insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Summary", "Summary", OleDbType.VarWChar));
      insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@RuleID", "RuleID", OleDbType.VarWChar, 50));
      insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Title", "Title", OleDbType.VarWChar, 255));
      insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@IsScriptAvailable", "IsScriptAvailable", OleDbType.VarWChar, 255));
      insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ConnectionString", "ConnectionString", OleDbType.VarWChar, 255));
      insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@SortOrder", "SortOrder", OleDbType.SmallInt));
      insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ExcludedTablesList", "ExcludedTablesList", OleDbType.VarWChar, 255));
      insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@CountOfProblem", "CountOfProblem", OleDbType.Integer));
    }

    protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
    {
      base.AddUpdateCommandParameters(updateCommand);
      // Uses the same eleven columns in the same order as the insert parameters, with no
      // original-version key parameter.
      updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@CategoryID", "CategoryID", OleDbType.Integer));
      updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@CategoryName", "CategoryName", OleDbType.VarWChar, 50));
      updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 255));
      updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Summary", "Summary", OleDbType.VarWChar));
      updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@RuleID", "RuleID", OleDbType.VarWChar, 50));
      updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Title", "Title", OleDbType.VarWChar, 255));
      updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@IsScriptAvailable", "IsScriptAvailable", OleDbType.VarWChar, 255));
      updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ConnectionString", "ConnectionString", OleDbType.VarWChar, 255));
      updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@SortOrder", "SortOrder", OleDbType.SmallInt));
      updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ExcludedTablesList", "ExcludedTablesList", OleDbType.VarWChar, 255));
      updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@CountOfProblem", "CountOfProblem", OleDbType.Integer));
    }

    protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
    {
      // Adds only what the base method adds, so this class passes no column values to the delete
      // procedure.
      base.AddDeleteCommandParameters(deleteCommand);
    }

    #endregion //AddCommandParameters Methods

    #region Update Method

    public override int Update(System.Data.DataSet dataSetUpdate)
    {
      // Rows written by the base class are counted first, and that count is added to the adapter's
      // count on return.
      int RowsAffected = base.Update(dataSetUpdate);

      //Create command objects if required
      if (AdapterCommands.InsertCommand == null)
      {
        // The commands are built once, on the call where InsertCommand is still null, and the
        // connection is opened before they are created against it.
        DbConnection.Open();
        
        IDbCommand InsertCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
        InsertCommand.CommandText = InsertCommandName;
        // FirstReturnedRecord copies the first row the procedure returns back into the DataRow, so
        // values set by the database appear in the DataSet.
        InsertCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
        AddInsertCommandParameters(InsertCommand);
        AdapterCommands.InsertCommand = InsertCommand;

        IDbCommand UpdateCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
        UpdateCommand.CommandText = UpdateCommandName;
        UpdateCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
        AddUpdateCommandParameters(UpdateCommand);
        AdapterCommands.UpdateCommand = UpdateCommand;

        IDbCommand DeleteCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
        DeleteCommand.CommandText = DeleteCommandName;
        AddDeleteCommandParameters(DeleteCommand);
        AdapterCommands.DeleteCommand = DeleteCommand;
      }
      else
      {
        //Update the AdapterCommand Connection and Transaction properties with the database connetion
        DbConnection.Open();
        // Later calls reuse the cached commands but point them at the current connection and
        // transaction, which may differ from the ones used when the commands were built.
        AdapterCommands.InsertCommand.Connection  = DbConnection.Connection;
        AdapterCommands.InsertCommand.Transaction = DbConnection.Transaction;
        AdapterCommands.UpdateCommand.Connection  = DbConnection.Connection;
        AdapterCommands.UpdateCommand.Transaction = DbConnection.Transaction;
        AdapterCommands.DeleteCommand.Connection  = DbConnection.Connection;
        AdapterCommands.DeleteCommand.Transaction = DbConnection.Transaction;
      }

      // Open runs before the try in both branches, so the finally closes the connection on every
      // path once the write starts, including when Adapter.Update throws.
      try
      {
        // For example, 2 rows from base.Update plus 5 from the adapter returns 7.
        return RowsAffected + Adapter.Update(dataSetUpdate);
      }
      finally
      {
        DbConnection.Close();
      }
    }

    #endregion //Update Method

    #region Fill Methods

    public override int Fill(DataSet dataSetFill)
    {
      // Adds the base count to the rows loaded by the select-all procedure; a new command is
      // created on each call and none is cached.
      int RowsAffected = base.Fill(dataSetFill);

      IDbCommand SelectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
      SelectCommand.CommandText = this.SelectAllCommandName;
      return RowsAffected + LoadFromCommand(dataSetFill, SelectCommand);
    }

    public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
    {
      // A null query is refused before any command is made.
      if (queryDefinition == null)
      {
        throw new ArgumentNullException("queryDefinition");
      }
      
      IDbCommand SelectCommand;

      SelectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.Text);
      // An empty TableName is replaced on the caller's own Query object, so the new name is still
      // set after the call returns. A non-empty name is left as given.
      if(queryDefinition.TableName.Length == 0) queryDefinition.TableName = "qryReportUnregisteredVersion";

      // BuildCommand writes the query text into the command, which runs as plain text rather than
      // as a stored procedure. Unlike Fill, no base count is added.
      queryDefinition.BuildCommand(SelectCommand);
      return LoadFromCommand(dataSetFill, SelectCommand);
    }

    #endregion //Fill Methods
  }

  #endregion //qryReportUnregisteredVersion DataAdapter Base Class
}

/*
 * Moves rows between the tblReservedWordSource table of a DataSet and the database through stored
 * procedures. The write commands are built on the first Update and only rebound to the current
 * connection and transaction on later calls. The constructor also prepares a SELECT @@IDENTITY
 * command and hooks RowUpdated, so after each successful insert the database-generated
 * KeywordSourceID is written into the DataRow. Update and delete locate rows by KeywordSourceID,
 * and FillByKeywordSourceID loads rows for one key through a dedicated procedure.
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
  #region tblReservedWordSource DataAdapter Base Class

  public abstract class tblReservedWordSourceDataAdapterBase : DataAccessObject
  {
    #region Constructors

    /// <summary>
    /// Chains to the parameterless constructor first, so the names, mapping and identity hook exist
    /// before the given connection and transaction are adopted.
    /// </summary>
    protected tblReservedWordSourceDataAdapterBase(DatabaseConnection dbconnection) : this()
    {
      UseConnectionAndTransaction(dbconnection);
    }
    #endregion //Constructors

    protected string SelectByKeywordSourceIDCommandName = "gp_tblReservedWordSource_SelectByKeywordSourceID";

    #region Constructor

    public tblReservedWordSourceDataAdapterBase()
    {
      //Define the stored procedures to use to perform updates
      InsertCommandName    = "gp_tblReservedWordSource_Insert";
      UpdateCommandName    = "gp_tblReservedWordSource_Update";
      DeleteCommandName    = "gp_tblReservedWordSource_Delete";
      SelectAllCommandName = "gp_tblReservedWordSource_SelectAll";

      //Define the table mappings
      //This will match columns to the generated dataset
      Adapter.TableMappings.Add("Table", "tblReservedWordSource");		
      
      // The identity query is created with no connection; Adapter_RowUpdated lends it the insert
      // command's connection and transaction each time it runs.
      m_GetIdentityCommand = DataObjectFactory.CreateCommand(CommandType.Text);
      m_GetIdentityCommand.CommandText = "SELECT @@IDENTITY";
      // Subscribes once per instance, so every row written by Adapter.Update passes through the
      // handler.
      RowUpdated += new RowUpdatedEventHandler(Adapter_RowUpdated);      
    }

    #endregion //Constructor

    /// <summary>
    /// Created once and shared by every insert. The null here is assigned before the constructor
    /// body runs, and the constructor then replaces it.
    /// </summary>
    private IDbCommand m_GetIdentityCommand = null;
    private void Adapter_RowUpdated(object sender, System.Data.Common.RowUpdatedEventArgs e)
    {
      // Acts only on inserts whose status is Continue; updates, deletes and rows with any other
      // status are left unchanged.
      if (e.Status == UpdateStatus.Continue && e.StatementType == StatementType.Insert)
      {
        // Using the insert's own connection and transaction matters because @@IDENTITY returns the
        // last identity generated in that session, and another connection would not see this
        // insert.
        m_GetIdentityCommand.Connection = e.Command.Connection;
        m_GetIdentityCommand.Transaction = e.Command.Transaction;
        // The scalar is converted through its string form. For example, a returned 42 becomes "42"
        // and then the int 42 stored in KeywordSourceID.
        e.Row["KeywordSourceID"] = int.Parse(m_GetIdentityCommand.ExecuteScalar().ToString());
        // Accepting the change leaves the row Unchanged rather than Modified after its key is
        // overwritten.
        e.Row.AcceptChanges();
      }
    }    
    #region DataObjectFactory Methods

    protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
    {
      return CYVETO.SQLAuditor.RAD.Common.CommonFactory.CreateDataObjectFactory();
    }

    #endregion //DataObjectFactory Methods

    #region AddCommandParameters Methods

    protected override void AddInsertCommandParameters(IDbCommand insertCommand)
    {
      base.AddInsertCommandParameters(insertCommand);
      // The key is passed on insert as well, though the identity read after the insert overwrites
      // the row's KeywordSourceID.
      insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@KeywordSourceID", "KeywordSourceID", OleDbType.Integer));
      insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@KeywordSourceDesc", "KeywordSourceDesc", OleDbType.VarWChar, 50));
    }

    protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
    {
      base.AddUpdateCommandParameters(updateCommand);
      // The original version of the key lets the procedure find the stored row even when
      // KeywordSourceID was edited in the DataSet; the current value follows as the new key.
      updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@KeywordSourceIDOriginal", "KeywordSourceID", OleDbType.Integer, DataRowVersion.Original));
      updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@KeywordSourceID", "KeywordSourceID", OleDbType.Integer));
      updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@KeywordSourceDesc", "KeywordSourceDesc", OleDbType.VarWChar, 50));
    }

    protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
    {
      base.AddDeleteCommandParameters(deleteCommand);
      // Rows are deleted by key alone.
      deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@KeywordSourceID", "KeywordSourceID", OleDbType.Integer));
    }

    #endregion //AddCommandParameters Methods

    #region Update Method

    public override int Update(System.Data.DataSet dataSetUpdate)
    {
      // Rows written by the base class are counted first and added to the adapter's count on
      // return.
      int RowsAffected = base.Update(dataSetUpdate);

      //Create command objects if required
      if (AdapterCommands.InsertCommand == null)
      {
        // Commands are built only on the call where InsertCommand is still null; after that they
        // are cached on AdapterCommands.
        DbConnection.Open();
        
        IDbCommand InsertCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
        InsertCommand.CommandText = InsertCommandName;
        // FirstReturnedRecord copies the first row the procedure returns into the DataRow.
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
        // Reused commands are pointed at the current connection and transaction before each write.
        AdapterCommands.InsertCommand.Connection  = DbConnection.Connection;
        AdapterCommands.InsertCommand.Transaction = DbConnection.Transaction;
        AdapterCommands.UpdateCommand.Connection  = DbConnection.Connection;
        AdapterCommands.UpdateCommand.Transaction = DbConnection.Transaction;
        AdapterCommands.DeleteCommand.Connection  = DbConnection.Connection;
        AdapterCommands.DeleteCommand.Transaction = DbConnection.Transaction;
      }

      try
      {
        // The connection opened above is closed in the finally even when the adapter throws,
        // including when the identity lookup in the RowUpdated handler fails.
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
      // Adds the base count to the rows loaded by the select-all procedure.
      int RowsAffected = base.Fill(dataSetFill);

      IDbCommand SelectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
      SelectCommand.CommandText = this.SelectAllCommandName;
      return RowsAffected + LoadFromCommand(dataSetFill, SelectCommand);
    }

    public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
    {
      if (queryDefinition == null)
      {
        // A null query is refused before any command is made.
        throw new ArgumentNullException("queryDefinition");
      }
      
      IDbCommand SelectCommand;

      SelectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.Text);
      // The default name is viewtblReservedWordSource, not the tblReservedWordSource mapping name.
      // It is set on the caller's Query object, so it stays after the call.
      if(queryDefinition.TableName.Length == 0) queryDefinition.TableName = "viewtblReservedWordSource";

      queryDefinition.BuildCommand(SelectCommand);
      return LoadFromCommand(dataSetFill, SelectCommand);
    }

    public int FillByKeywordSourceID(DataSet dataSetFill, int KeywordSourceID)
    {
      // Returns only the rows loaded by this procedure; no base count is added.
      IDbCommand SelectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
      SelectCommand.CommandText = this.SelectByKeywordSourceIDCommandName;
      // The key is passed as a fixed value, not tied to a source column.
      SelectCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@KeywordSourceID", OleDbType.Integer, KeywordSourceID));
      return LoadFromCommand(dataSetFill, SelectCommand);
    }


    #endregion //Fill Methods
  }

  #endregion //tblReservedWordSource DataAdapter Base Class
}

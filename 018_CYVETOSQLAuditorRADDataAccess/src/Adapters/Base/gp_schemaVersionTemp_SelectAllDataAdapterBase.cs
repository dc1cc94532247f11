using System;
using System.Data;
namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
 using global::RAD.AppFramework;
 using global::RAD.AppFramework.Data;
 using global::RAD.AppFramework.QueryObjects;
 using CYVETO.SQLAuditor.RAD.Common;

/// <summary>
///    This is the base class for 
///    <see cref="CYVETO.SQLAuditor.RAD.DataAccess.Adapters.gp_schemaVersionTemp_SelectAllDataAdapter" /> 
///    and is generated from the stored procedures :
///    <list type="bullet">
///       <item>gp_gp_schemaVersionTemp_SelectAll_Insert</item>
///       <item>gp_gp_schemaVersionTemp_SelectAll_Update</item>
///       <item>gp_gp_schemaVersionTemp_SelectAll_Delete</item>
///       <item>gp_gp_schemaVersionTemp_SelectAll_SelectAll</item>
///    </list>
/// </summary>
public abstract class gp_schemaVersionTemp_SelectAllDataAdapterBase
 : DataAccessObject
{

    /// <summary>
    /// This procedure name is not set by the constructor with the others, so FillByidAndschema_ver
    /// always calls it unless a subclass overwrites the field.
    /// </summary>
    protected string SelectByidAndschema_verCommandName = "gp_gp_schemaVersionTemp_SelectAll_SelectByidAndschema_ver";
    
          /// <summary>
          /// Lets the adapter share a caller's connection and transaction; the chained
          /// parameterless constructor still runs first and sets the command names.
          /// </summary>
          protected gp_schemaVersionTemp_SelectAllDataAdapterBase(DatabaseConnection dbconnection) : this()
        {
            this.UseConnectionAndTransaction(dbconnection);
        }


    public gp_schemaVersionTemp_SelectAllDataAdapterBase()
    {
        // Setup the command names for the update stored procedures.
        this.InsertCommandName = "gp_gp_schemaVersionTemp_SelectAll_Insert";
        this.UpdateCommandName = "gp_gp_schemaVersionTemp_SelectAll_Update";
        this.DeleteCommandName = "gp_gp_schemaVersionTemp_SelectAll_Delete";

        // Setup the command name for the select command
        this.SelectAllCommandName = "gp_gp_schemaVersionTemp_SelectAll_SelectAll";

        // Add table mappings
        this.Adapter.TableMappings.Add("Table", "gp_schemaVersionTemp_SelectAll");
    }

    /// <summary>
    /// Every command and parameter in this class comes from the factory returned here, so it
    /// decides the provider.
    /// </summary>
    protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
    {
        return CommonFactory.CreateDataObjectFactory();
    }

    /// <summary>
    ///    This method adds the parameters to the insert command passed-in.
    /// </summary>
    /// <param name="insertCommand">
    ///    The insert command to add the parameters to.
    /// </param>
    protected override void AddInsertCommandParameters(IDbCommand insertCommand)
    {
        // Add input parameters
        base.AddInsertCommandParameters(insertCommand);     
    
        // Insert passes only current row values; the parameter order must match the insert
        // procedure's parameter order.
        insertCommand.Parameters.Add(
            DataObjectFactory.CreateCommandParameter(
                "@id",
                "id",
                System.Data.OleDb.OleDbType.Integer));
        insertCommand.Parameters.Add(
            DataObjectFactory.CreateCommandParameter(
                "@schema_ver",
                "schema_ver",
                System.Data.OleDb.OleDbType.Integer));

    }

    /// <summary>
    ///    This method adds the parameters to the update command passed-in.
    /// </summary>
    /// <param name="updateCommand">
    ///    The update command to add the parameters to.
    /// </param>
    protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
    {
         // Add input parameters
        base.AddUpdateCommandParameters(updateCommand);

        // The Original values let the update procedure find the row by its old key, so a row whose
        // id or schema_ver was edited can still be located.
        updateCommand.Parameters.Add(
            DataObjectFactory.CreateCommandParameter(
                "@idOriginal",
                "id",
                System.Data.OleDb.OleDbType.Integer,
                DataRowVersion.Original));

        // The current values carry the new key values; each original parameter sits directly
        // before its current one.
        updateCommand.Parameters.Add(
            DataObjectFactory.CreateCommandParameter(
                "@id",
                "id",
                System.Data.OleDb.OleDbType.Integer));

        updateCommand.Parameters.Add(
            DataObjectFactory.CreateCommandParameter(
                "@schema_verOriginal",
                "schema_ver",
                System.Data.OleDb.OleDbType.Integer,
                DataRowVersion.Original));

        updateCommand.Parameters.Add(
            DataObjectFactory.CreateCommandParameter(
                "@schema_ver",
                "schema_ver",
                System.Data.OleDb.OleDbType.Integer));

        }

    /// <summary>
    ///    This method adds the parameters to the delete command passed-in.
    /// </summary>
    /// <param name="deleteCommand">
    ///    The delete command to add the parameters to.
    /// </param>
    protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
    {
        // Add input parameters
        base.AddDeleteCommandParameters(deleteCommand);

        // Delete binds only current values; for a row deleted from a DataTable, ADO.NET reads them
        // from the original version.
        deleteCommand.Parameters.Add(
            DataObjectFactory.CreateCommandParameter(
                "@id",
                "id",
                System.Data.OleDb.OleDbType.Integer));

        deleteCommand.Parameters.Add(
            DataObjectFactory.CreateCommandParameter(
                "@schema_ver",
                "schema_ver",
                System.Data.OleDb.OleDbType.Integer));

    }

 
    /// <summary>
    ///    This method executes the DataAdapter insert, update and delete commands.
    /// 	   This will cause the database to be opened and closed on the way in and
    /// 	   out.  It will check the data adapter for your insert, update and delete
    /// 	   commands to see if they have been set.  If they have not been set, it
    /// 	   will create a command for each using the names of your stored procedures.
    /// </summary>
    /// <returns>An Integer value specifying the number of records affected.</returns>
    public override int Update(DataSet dataSetUpdate)
    {
        // Rows saved by the base class are counted first and added to the total returned at the
        // end.
        int totalUpdateCommands = base.Update(dataSetUpdate);

        // Commands are built once, on the first call, and reused afterwards; the check looks only
        // at the insert command, so all three are assumed to be set together.
        if(this.AdapterCommands.InsertCommand == null )
        {
            // The connection is opened before the commands are built, and the finally block below
            // closes it again.
            this.DbConnection.Open();


            IDbCommand insertCommand = 
                DataObjectFactory.CreateCommand(
                    this.DbConnection,
                    CommandType.StoredProcedure);

            insertCommand.CommandText =
                this.InsertCommandName;

            // The first row returned by the insert procedure is copied back into the DataRow, so
            // values generated by the server reach the DataSet.
            insertCommand.UpdatedRowSource =
                UpdateRowSource.FirstReturnedRecord;

               AddInsertCommandParameters(insertCommand);

            this.AdapterCommands.InsertCommand = insertCommand;


            IDbCommand updateCommand =
                DataObjectFactory.CreateCommand(
                this.DbConnection,
                CommandType.StoredProcedure);

            updateCommand.CommandText =
                this.UpdateCommandName;

            // As with insert, the first returned record refreshes the updated row.
            updateCommand.UpdatedRowSource =
                UpdateRowSource.FirstReturnedRecord;

               AddUpdateCommandParameters(updateCommand);

            this.AdapterCommands.UpdateCommand = updateCommand;

            IDbCommand deleteCommand =
                DataObjectFactory.CreateCommand(
                this.DbConnection,
                CommandType.StoredProcedure);

            deleteCommand.CommandText =
                this.DeleteCommandName;

               // The delete command leaves UpdatedRowSource unchanged, since nothing is read back
               // from a deleted row.
               AddDeleteCommandParameters(deleteCommand);

            this.AdapterCommands.DeleteCommand = deleteCommand;

        }
        else
        {
            // Ensure the database connection is set for each insert, update and
            // delete command.
            this.DbConnection.Open();

            // Reused commands may still hold an older connection or transaction, so both are set
            // again before every update.
            this.AdapterCommands.InsertCommand.Connection =
                (IDbConnection) this.DbConnection.Connection;
            this.AdapterCommands.InsertCommand.Transaction =
                (IDbTransaction) this.DbConnection.Transaction;

            this.AdapterCommands.UpdateCommand.Connection =
                (IDbConnection) this.DbConnection.Connection;
            this.AdapterCommands.UpdateCommand.Transaction =
                (IDbTransaction) this.DbConnection.Transaction;

            this.AdapterCommands.DeleteCommand.Connection =
                (IDbConnection) this.DbConnection.Connection;
            this.AdapterCommands.DeleteCommand.Transaction =
                (IDbTransaction) this.DbConnection.Transaction;
        }

        // If an exception is thrown after the connection is opened but before this try block, the
        // connection stays open.
        try
        {
            // The adapter sends inserts, updates and deletes row by row through the commands
            // above; a failing row throws and the connection is still closed.
            return totalUpdateCommands + this.Adapter.Update(dataSetUpdate);
        }
        finally
        {
            this.DbConnection.Close();
        }
    }

    /// <summary>
    ///    This method fills the typed dataset passed in with the the
    ///    information from the stored procedure 
    ///    <b>gp_gp_schemaVersionTemp_SelectAll_SelectAll</b>.
    /// </summary>
    /// <returns>The Number of Records Affected</returns>
    public override int Fill(DataSet dataSetFill)
    {
        // The SelectAll result is added to whatever the base class has already loaded into the
        // same DataSet.
        int totalFillCommands = base.Fill(dataSetFill);

        IDbCommand selectCommand =
            DataObjectFactory.CreateCommand(
            this.DbConnection,
            CommandType.StoredProcedure);

        selectCommand.CommandText =
            this.SelectAllCommandName;

        return totalFillCommands + this.LoadFromCommand(dataSetFill, selectCommand);
    }

    /// <summary>
    /// Runs a text command built by the query object instead of a stored procedure, so the query
    /// object decides which columns and filters are used.
    /// </summary>
    public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
    {

         if(queryDefinition == null)
         {
            throw new ArgumentNullException("queryDefinition");
         }

         IDbCommand selectCommand =
              DataObjectFactory.CreateCommand(
                  this.DbConnection,
                  CommandType.Text);

         // An empty table name defaults to the table mapping name, so the rows land in the mapped
         // table. A null TableName would throw here.
         if(queryDefinition.TableName.Length == 0)
         {
             queryDefinition.TableName = "gp_schemaVersionTemp_SelectAll";
         }

         queryDefinition.BuildCommand(selectCommand);
       
         return this.LoadFromCommand(dataSetFill, selectCommand);

    }
            /// <param name="dataSetFill">The Typed DataSet that is to be filled</param>
            /// <param name="id">id.</param>
            /// <param name="schema_ver">schema_ver.</param>
          public int FillByidAndschema_ver(DataSet dataSetFill, System.Int32 id, System.Int32 schema_ver)
        {
      
            // Selects one row by its composite key of id and schema_ver.
            IDbCommand selectCommand =
                DataObjectFactory.CreateCommand(
                this.DbConnection,
                CommandType.StoredProcedure);

            selectCommand.CommandText =
                this.SelectByidAndschema_verCommandName;

            selectCommand.Parameters.Add(
                DataObjectFactory.CreateCommandParameter(
                    "@id",
                    System.Data.OleDb.OleDbType.Integer,
                    id));
            
            selectCommand.Parameters.Add(
                DataObjectFactory.CreateCommandParameter(
                    "@schema_ver",
                    System.Data.OleDb.OleDbType.Integer,
                    schema_ver));
                    
            return this.LoadFromCommand(
                dataSetFill,
                selectCommand);
        }    
}
}

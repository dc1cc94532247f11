/*
 * Reads and writes the "schemaKeys" DataSet table through stored procedures. The constructor sets
 * the insert, update, delete and select-all procedure names and maps the adapter's default "Table"
 * result to "schemaKeys". Update builds the three write commands from those names the first time
 * it runs. On later calls it only rebinds them to the current connection and transaction before
 * handing the DataSet to the adapter. Each fill method builds a new select command and passes it
 * to LoadFromCommand. Fill uses the select-all procedure, FillByQuery uses a Query object against
 * a view, and the last method filters on eight key fields.
 */
using System;
using System.Data;
using System.Data.OleDb;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
   /// <summary>
   /// Data Adapter class for StoredProcedure and XSD based DataAccessLayer
   /// </summary>
   public abstract class schemaKeysDataAdapterBase : DataAccessObject
   {
      /// <summary>
      /// Use this constructor to run all commands in a given transaction.
      /// </summary>
      /// <param name="dbconnection">DatabaseConnection that holds both Connection and 
      /// Transaction Information</param>
      protected schemaKeysDataAdapterBase(DatabaseConnection dbconnection) : this()
      {
         // The this() chain runs the parameterless constructor first, so the command names and
         // table mapping are already set when the given connection and transaction are attached.
         this.UseConnectionAndTransaction(dbconnection);
      }

      /// <summary>
      /// StoredProcedure to executed when fill by ObjectOwnerAndObjectNameAndNameAndKeyColumnAndReferencedTableOwnerAndReferencedTableNameAndReferencedColumnAndOrder method is called.
      /// </summary>
      protected string SelectByObjectOwnerAndObjectNameAndNameAndKeyColumnAndReferencedTableOwnerAndReferencedTableNameAndReferencedColumnAndOrderCommandName = "gp_schemaKeys_SelectByObjectOwnerAndObjectNameAndNameAndKeyColumnAndReferencedTableOwnerAndReferencedTableNameAndReferencedColumnAndOrder";

      /// <summary>
      /// Constructor for schemaKeysDataAdapterBase
      /// </summary>
      public schemaKeysDataAdapterBase()
      {
         // Update reads these names only when it builds its commands, which happens while
         // InsertCommand is still null. Changing a name after the first Update has no effect on
         // the commands already built.
         this.InsertCommandName = "gp_schemaKeys_Insert";
         this.UpdateCommandName = "gp_schemaKeys_Update";
         this.DeleteCommandName = "gp_schemaKeys_Delete";
         // Fill runs this procedure, so it must take no parameters, because Fill adds none.
         this.SelectAllCommandName = "gp_schemaKeys_SelectAll";

         // DataAdapter.Update(DataSet) and result filling both use the source table name "Table".
         // This mapping makes them read and write the DataTable named "schemaKeys", so a DataSet
         // without that table has nothing to save.
         this.Adapter.TableMappings.Add("Table", "schemaKeys");
      }

      /// <summary>
      /// Create a Data Object Factory
      /// </summary>
      protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
      {
         return CommonFactory.CreateDataObjectFactory();
      }

      /// <summary>
      /// Add Parameters that is used to Insert records in database
      /// </summary>
      /// <param name="insertCommand">Insert Command that is currently being executed</param>
      protected override void AddInsertCommandParameters(IDbCommand insertCommand)
      {
         // The base parameters are added first, so any it supplies come before the column
         // parameters below.
         base.AddInsertCommandParameters(insertCommand);

         // The second argument is the source column. On each row the adapter copies that DataRow
         // column's current value into the parameter, and 255 is the string size.
         insertCommand.Parameters.Add(
             DataObjectFactory.CreateCommandParameter(
             "@ObjectOwner",
             "ObjectOwner",
             OleDbType.VarWChar,
             255));

         insertCommand.Parameters.Add(
             DataObjectFactory.CreateCommandParameter(
             "@ObjectName",
             "ObjectName",
             OleDbType.VarWChar,
             255));

         insertCommand.Parameters.Add(
             DataObjectFactory.CreateCommandParameter(
             "@Name",
             "Name",
             OleDbType.VarWChar,
             255));

         insertCommand.Parameters.Add(
             DataObjectFactory.CreateCommandParameter(
             "@KeyColumn",
             "KeyColumn",
             OleDbType.VarWChar,
             255));

         insertCommand.Parameters.Add(
             DataObjectFactory.CreateCommandParameter(
             "@ReferencedTableOwner",
             "ReferencedTableOwner",
             OleDbType.VarWChar,
             255));

         insertCommand.Parameters.Add(
             DataObjectFactory.CreateCommandParameter(
             "@ReferencedTableName",
             "ReferencedTableName",
             OleDbType.VarWChar,
             255));

         insertCommand.Parameters.Add(
             DataObjectFactory.CreateCommandParameter(
             "@ReferencedColumn",
             "ReferencedColumn",
             OleDbType.VarWChar,
             255));

         // In the insert command ReferencedKey comes straight after ReferencedColumn. The update
         // command places it after Order instead, so check each procedure separately when
         // reordering.
         insertCommand.Parameters.Add(
             DataObjectFactory.CreateCommandParameter(
             "@ReferencedKey",
             "ReferencedKey",
             OleDbType.VarWChar,
             255));

         // Integer and Boolean parameters are created without a size, because their width is fixed
         // by the type.
         insertCommand.Parameters.Add(
             DataObjectFactory.CreateCommandParameter(
             "@Order",
             "Order",
             OleDbType.Integer));

         insertCommand.Parameters.Add(
             DataObjectFactory.CreateCommandParameter(
             "@FillFactor",
             "FillFactor",
             OleDbType.Integer));

         insertCommand.Parameters.Add(
             DataObjectFactory.CreateCommandParameter(
             "@Checked",
             "Checked",
             OleDbType.Boolean));

         insertCommand.Parameters.Add(
             DataObjectFactory.CreateCommandParameter(
             "@Clustered",
             "Clustered",
             OleDbType.Boolean));

         insertCommand.Parameters.Add(
             DataObjectFactory.CreateCommandParameter(
             "@ExcludeReplication",
             "ExcludeReplication",
             OleDbType.Boolean));

         insertCommand.Parameters.Add(
             DataObjectFactory.CreateCommandParameter(
             "@IsUpdateCascade",
             "IsUpdateCascade",
             OleDbType.Boolean));

         insertCommand.Parameters.Add(
             DataObjectFactory.CreateCommandParameter(
             "@IsDeleteCascade",
             "IsDeleteCascade",
             OleDbType.Boolean));

         // ID is sent as an input. With FirstReturnedRecord set in Update, the first row the
         // procedure returns is copied back into the DataRow, so changed or generated values can
         // come back that way.
         insertCommand.Parameters.Add(
             DataObjectFactory.CreateCommandParameter(
             "@ID",
             "ID",
             OleDbType.Integer));
      }

      /// <summary>
      /// Add Parameters that is used to Update records in database
      /// </summary>
      /// <param name="updateCommand">Update Command that is currently being executed</param>
      protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
      {
         // The update list differs from the insert list: the key fields each appear twice.
         base.AddUpdateCommandParameters(updateCommand);

         // ObjectOwner, ObjectName, Name, KeyColumn, ReferencedTableOwner, ReferencedTableName,
         // ReferencedColumn and Order are each sent as an Original value followed by a current
         // value. This lets the procedure locate the stored row by its old key even after key
         // fields were edited. For example, renaming Name from "PK_A" to "PK_B" sends
         // @NameOriginal = "PK_A" and @Name = "PK_B".
         updateCommand.Parameters.Add(
             DataObjectFactory.CreateCommandParameter(
             "@ObjectOwnerOriginal",
             "ObjectOwner",
             OleDbType.VarWChar,
             255,
             DataRowVersion.Original));

         updateCommand.Parameters.Add(
             DataObjectFactory.CreateCommandParameter(
             "@ObjectOwner",
             "ObjectOwner",
             OleDbType.VarWChar,
             255));

         updateCommand.Parameters.Add(
             DataObjectFactory.CreateCommandParameter(
             "@ObjectNameOriginal",
             "ObjectName",
             OleDbType.VarWChar,
             255,
             DataRowVersion.Original));

         updateCommand.Parameters.Add(
             DataObjectFactory.CreateCommandParameter(
             "@ObjectName",
             "ObjectName",
             OleDbType.VarWChar,
             255));

         updateCommand.Parameters.Add(
             DataObjectFactory.CreateCommandParameter(
             "@NameOriginal",
             "Name",
             OleDbType.VarWChar,
             255,
             DataRowVersion.Original));

         updateCommand.Parameters.Add(
             DataObjectFactory.CreateCommandParameter(
             "@Name",
             "Name",
             OleDbType.VarWChar,
             255));

         updateCommand.Parameters.Add(
             DataObjectFactory.CreateCommandParameter(
             "@KeyColumnOriginal",
             "KeyColumn",
             OleDbType.VarWChar,
             255,
             DataRowVersion.Original));

         updateCommand.Parameters.Add(
             DataObjectFactory.CreateCommandParameter(
             "@KeyColumn",
             "KeyColumn",
             OleDbType.VarWChar,
             255));

         updateCommand.Parameters.Add(
             DataObjectFactory.CreateCommandParameter(
             "@ReferencedTableOwnerOriginal",
             "ReferencedTableOwner",
             OleDbType.VarWChar,
             255,
             DataRowVersion.Original));

         updateCommand.Parameters.Add(
             DataObjectFactory.CreateCommandParameter(
             "@ReferencedTableOwner",
             "ReferencedTableOwner",
             OleDbType.VarWChar,
             255));

         updateCommand.Parameters.Add(
             DataObjectFactory.CreateCommandParameter(
             "@ReferencedTableNameOriginal",
             "ReferencedTableName",
             OleDbType.VarWChar,
             255,
             DataRowVersion.Original));

         updateCommand.Parameters.Add(
             DataObjectFactory.CreateCommandParameter(
             "@ReferencedTableName",
             "ReferencedTableName",
             OleDbType.VarWChar,
             255));

         updateCommand.Parameters.Add(
             DataObjectFactory.CreateCommandParameter(
             "@ReferencedColumnOriginal",
             "ReferencedColumn",
             OleDbType.VarWChar,
             255,
             DataRowVersion.Original));

         updateCommand.Parameters.Add(
             DataObjectFactory.CreateCommandParameter(
             "@ReferencedColumn",
             "ReferencedColumn",
             OleDbType.VarWChar,
             255));

         // Order takes no size argument, so DataRowVersion.Original is the fourth argument here,
         // not the fifth as for the strings.
         updateCommand.Parameters.Add(
             DataObjectFactory.CreateCommandParameter(
             "@OrderOriginal",
             "Order",
             OleDbType.Integer,
             DataRowVersion.Original));

         updateCommand.Parameters.Add(
             DataObjectFactory.CreateCommandParameter(
             "@Order",
             "Order",
             OleDbType.Integer));

         // From here on the fields are not part of the lookup key, so only their current values
         // are sent.
         updateCommand.Parameters.Add(
             DataObjectFactory.CreateCommandParameter(
             "@ReferencedKey",
             "ReferencedKey",
             OleDbType.VarWChar,
             255));

         updateCommand.Parameters.Add(
             DataObjectFactory.CreateCommandParameter(
             "@FillFactor",
             "FillFactor",
             OleDbType.Integer));

         updateCommand.Parameters.Add(
             DataObjectFactory.CreateCommandParameter(
             "@Checked",
             "Checked",
             OleDbType.Boolean));

         updateCommand.Parameters.Add(
             DataObjectFactory.CreateCommandParameter(
             "@Clustered",
             "Clustered",
             OleDbType.Boolean));

         updateCommand.Parameters.Add(
             DataObjectFactory.CreateCommandParameter(
             "@ExcludeReplication",
             "ExcludeReplication",
             OleDbType.Boolean));

         updateCommand.Parameters.Add(
             DataObjectFactory.CreateCommandParameter(
             "@IsUpdateCascade",
             "IsUpdateCascade",
             OleDbType.Boolean));

         updateCommand.Parameters.Add(
             DataObjectFactory.CreateCommandParameter(
             "@IsDeleteCascade",
             "IsDeleteCascade",
             OleDbType.Boolean));

         // ID is sent only as its current value, so the update cannot be used to find a row whose
         // ID changed.
         updateCommand.Parameters.Add(
             DataObjectFactory.CreateCommandParameter(
             "@ID",
             "ID",
             OleDbType.Integer));
      }

      /// <summary>
      /// Add Parameters that is used to Delete records in database
      /// </summary>
      /// <param name="deleteCommand">Delete Command that is currently being executed</param>
      protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
      {
         // Delete sends only the eight key fields, which are enough for the procedure to identify
         // the row. The non-key fields and ID are not passed.
         base.AddDeleteCommandParameters(deleteCommand);

         deleteCommand.Parameters.Add(
             DataObjectFactory.CreateCommandParameter(
             "@ObjectOwner",
             "ObjectOwner",
             OleDbType.VarWChar,
             255));

         deleteCommand.Parameters.Add(
             DataObjectFactory.CreateCommandParameter(
             "@ObjectName",
             "ObjectName",
             OleDbType.VarWChar,
             255));

         deleteCommand.Parameters.Add(
             DataObjectFactory.CreateCommandParameter(
             "@Name",
             "Name",
             OleDbType.VarWChar,
             255));

         deleteCommand.Parameters.Add(
             DataObjectFactory.CreateCommandParameter(
             "@KeyColumn",
             "KeyColumn",
             OleDbType.VarWChar,
             255));

         deleteCommand.Parameters.Add(
             DataObjectFactory.CreateCommandParameter(
             "@ReferencedTableOwner",
             "ReferencedTableOwner",
             OleDbType.VarWChar,
             255));

         deleteCommand.Parameters.Add(
             DataObjectFactory.CreateCommandParameter(
             "@ReferencedTableName",
             "ReferencedTableName",
             OleDbType.VarWChar,
             255));

         deleteCommand.Parameters.Add(
             DataObjectFactory.CreateCommandParameter(
             "@ReferencedColumn",
             "ReferencedColumn",
             OleDbType.VarWChar,
             255));

         // Order is the last key field, the same as in the select-by procedure, so the delete key
         // matches the filter used by the last fill method.
         deleteCommand.Parameters.Add(
             DataObjectFactory.CreateCommandParameter(
             "@Order",
             "Order",
             OleDbType.Integer));
      }

      /// <summary>
      /// Update changes in dataset with the database
      /// </summary>
      /// <param name="dataSetUpdate">DataSet having changes</param>
      /// <returns>Number of Records Updated</returns>
      public override int Update(DataSet dataSetUpdate)
      {
         // The base class's count is kept and added to the adapter's count below, so the return
         // value covers both.
         int updated = base.Update(dataSetUpdate);

         // A null InsertCommand means the write commands have not been built on this instance yet.
         // All three are assigned together below, and the else branch relies on that by touching
         // Update and Delete without checking them.
         if (this.AdapterCommands.InsertCommand == null)
         {
            // Open Connection
            DbConnection.Open();

            // The factory binds each new command to DbConnection. The connection is already open
            // here because the open call above runs before any command is built.
            IDbCommand insertCommand = DataObjectFactory.CreateCommand(
                DbConnection, CommandType.StoredProcedure);
            insertCommand.CommandText = InsertCommandName;
            // FirstReturnedRecord copies the first row returned by the insert procedure back into
            // the inserted DataRow.
            insertCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
            AddInsertCommandParameters(insertCommand);
            this.AdapterCommands.InsertCommand = insertCommand;

            IDbCommand updateCommand = DataObjectFactory.CreateCommand(
                DbConnection, CommandType.StoredProcedure);
            updateCommand.CommandText = UpdateCommandName;
            // The update procedure's first returned row likewise refreshes the edited DataRow
            // after it is saved.
            updateCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
            AddUpdateCommandParameters(updateCommand);
            this.AdapterCommands.UpdateCommand = updateCommand;

            IDbCommand deleteCommand = DataObjectFactory.CreateCommand(
                DbConnection, CommandType.StoredProcedure);
            deleteCommand.CommandText = DeleteCommandName;
            // The delete command sets no UpdatedRowSource, because a deleted row has nothing to
            // refresh.
            AddDeleteCommandParameters(deleteCommand);
            this.AdapterCommands.DeleteCommand = deleteCommand;
         }
         else
         {
            // Open Connection
            DbConnection.Open();
            // Commands kept from an earlier call still point at whatever connection and
            // transaction were current then. Rebinding all six properties keeps this save on the
            // adapter's present connection and inside its present transaction.
            this.AdapterCommands.InsertCommand.Connection = (IDbConnection)DbConnection.Connection;
            this.AdapterCommands.InsertCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
            this.AdapterCommands.UpdateCommand.Connection = (IDbConnection)DbConnection.Connection;
            this.AdapterCommands.UpdateCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
            this.AdapterCommands.DeleteCommand.Connection = (IDbConnection)DbConnection.Connection;
            this.AdapterCommands.DeleteCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
         }
         // Only the adapter call is protected by the try. Once it is reached, the connection is
         // closed whether the save succeeds or throws.
         try
         {
            // Adapter.Update walks the changed rows of the mapped table and runs the insert,
            // update or delete command for each one. It adds the number of rows it affected.
            updated = updated + Adapter.Update(dataSetUpdate);

         }
         finally
         {
            DbConnection.Close();
         }

         // The result is the base count plus the adapter count. For example, 0 from the base and 3
         // saved rows gives 3.
         return updated;
      }

      /// <summary>
      /// Load DataSet with data from the database
      /// </summary>
      /// <param name="dataSetFill">DataSet which should be loaded with the data.</param>
      /// <returns>Number of Records Loaded</returns>
      public override int Fill(DataSet dataSetFill)
      {
         // The base count is added to the rows the select-all procedure loads.
         int loaded = base.Fill(dataSetFill);

         // A new command is built on every call, so no select state carries over between fills.
         IDbCommand selectCommand = DataObjectFactory.CreateCommand(
             DbConnection, CommandType.StoredProcedure);
         selectCommand.CommandText = SelectAllCommandName;

         // The rows loaded here go into the same DataSet after whatever the base Fill loaded, and
         // the two counts are summed.
         return loaded + LoadFromCommand(dataSetFill, selectCommand);
      }

      /// <summary>
      /// Load DataSet with filtered data
      /// </summary>
      /// <param name="dataSetFill">DataSet which will be loaded with given filter criteria</param>
      /// <param name="queryDefinition">Query that defines the filter criteria</param>
      /// <returns>Number of Records Loaded.</returns>
      public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
      {
         // The null check comes before any use of the Query, so a missing query fails with the
         // parameter's name instead of a null reference.
         if (queryDefinition == null)
         {
            throw new ArgumentNullException("queryDefinition");
         }

         // This uses a text command, not a stored procedure, because the Query object supplies the
         // statement.
         IDbCommand selectCommand = DataObjectFactory.CreateCommand(
             DbConnection, CommandType.Text);

         // An empty TableName is replaced with the default view, and the change is written into
         // the caller's Query object, which keeps it afterwards. A null TableName throws here
         // instead of getting the default.
         if (queryDefinition.TableName.Length == 0)
         {
            queryDefinition.TableName = "viewschemaKeys";
         }

         // The Query writes its statement into selectCommand, and the result depends on the
         // TableName settled just above.
         queryDefinition.BuildCommand(selectCommand);

         // The base. prefix calls the DataAccessObject implementation directly, so a subclass
         // override of LoadFromCommand is not used for query fills.
         return base.LoadFromCommand(dataSetFill, selectCommand);
      }

      /// <summary>
      /// Load DataSet with data from the database based on query formed by View fields
      /// </summary>
      /// <param name="dataSetFill">DataSet which should be loaded with the data.</param>
      /// <param name="ObjectOwner">ObjectOwner to pass through to FillByObjectOwnerAndObjectNameAndNameAndKeyColumnAndReferencedTableOwnerAndReferencedTableNameAndReferencedColumnAndOrder query</param>
      /// <param name="ObjectName">ObjectName to pass through to FillByObjectOwnerAndObjectNameAndNameAndKeyColumnAndReferencedTableOwnerAndReferencedTableNameAndReferencedColumnAndOrder query</param>
      /// <param name="Name">Name to pass through to FillByObjectOwnerAndObjectNameAndNameAndKeyColumnAndReferencedTableOwnerAndReferencedTableNameAndReferencedColumnAndOrder query</param>
      /// <param name="KeyColumn">KeyColumn to pass through to FillByObjectOwnerAndObjectNameAndNameAndKeyColumnAndReferencedTableOwnerAndReferencedTableNameAndReferencedColumnAndOrder query</param>
      /// <param name="ReferencedTableOwner">ReferencedTableOwner to pass through to FillByObjectOwnerAndObjectNameAndNameAndKeyColumnAndReferencedTableOwnerAndReferencedTableNameAndReferencedColumnAndOrder query</param>
      /// <param name="ReferencedTableName">ReferencedTableName to pass through to FillByObjectOwnerAndObjectNameAndNameAndKeyColumnAndReferencedTableOwnerAndReferencedTableNameAndReferencedColumnAndOrder query</param>
      /// <param name="ReferencedColumn">ReferencedColumn to pass through to FillByObjectOwnerAndObjectNameAndNameAndKeyColumnAndReferencedTableOwnerAndReferencedTableNameAndReferencedColumnAndOrder query</param>
      /// <param name="Order">Order to pass through to FillByObjectOwnerAndObjectNameAndNameAndKeyColumnAndReferencedTableOwnerAndReferencedTableNameAndReferencedColumnAndOrder query</param>
      /// <returns>Number of Records Loaded</returns>
      public int FillByObjectOwnerAndObjectNameAndNameAndKeyColumnAndReferencedTableOwnerAndReferencedTableNameAndReferencedColumnAndOrder(DataSet dataSetFill, string ObjectOwner, string ObjectName, string Name, string KeyColumn, string ReferencedTableOwner, string ReferencedTableName, string ReferencedColumn, int Order)
      {
         // These parameters carry fixed values from the arguments rather than source columns,
         // since nothing is written back from a select.
         IDbCommand selectCommand = DataObjectFactory.CreateCommand(
             DbConnection, CommandType.StoredProcedure);
         selectCommand.CommandText = SelectByObjectOwnerAndObjectNameAndNameAndKeyColumnAndReferencedTableOwnerAndReferencedTableNameAndReferencedColumnAndOrderCommandName;
         // The eight values go in the same order as the key fields in the update and delete
         // commands. Each string is sized 255, like the stored columns.
         selectCommand.Parameters.Add(
             DataObjectFactory.CreateCommandParameter(
             "@ObjectOwner",
             OleDbType.VarWChar,
             255,
             ObjectOwner));

         selectCommand.Parameters.Add(
             DataObjectFactory.CreateCommandParameter(
             "@ObjectName",
             OleDbType.VarWChar,
             255,
             ObjectName));

         selectCommand.Parameters.Add(
             DataObjectFactory.CreateCommandParameter(
             "@Name",
             OleDbType.VarWChar,
             255,
             Name));

         selectCommand.Parameters.Add(
             DataObjectFactory.CreateCommandParameter(
             "@KeyColumn",
             OleDbType.VarWChar,
             255,
             KeyColumn));

         selectCommand.Parameters.Add(
             DataObjectFactory.CreateCommandParameter(
             "@ReferencedTableOwner",
             OleDbType.VarWChar,
             255,
             ReferencedTableOwner));

         selectCommand.Parameters.Add(
             DataObjectFactory.CreateCommandParameter(
             "@ReferencedTableName",
             OleDbType.VarWChar,
             255,
             ReferencedTableName));

         selectCommand.Parameters.Add(
             DataObjectFactory.CreateCommandParameter(
             "@ReferencedColumn",
             OleDbType.VarWChar,
             255,
             ReferencedColumn));

         // Order is passed as an Integer without a size, matching the Integer key parameters used
         // elsewhere.
         selectCommand.Parameters.Add(
             DataObjectFactory.CreateCommandParameter(
             "@Order",
             OleDbType.Integer,
             Order));

         // The count is whatever LoadFromCommand reports for the rows matching all eight values,
         // so an unmatched filter loads nothing into the DataSet.
         return LoadFromCommand(dataSetFill, selectCommand);
      }
   }
}

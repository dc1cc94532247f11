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
   public abstract class schemaViewsDataAdapterBase : DataAccessObject
   {
      /// <summary>
      /// Use this constructor to run all commands in a given transaction.
      /// </summary>
      /// <param name="dbconnection">DatabaseConnection that holds both Connection and 
      /// Transaction Information</param>
      protected schemaViewsDataAdapterBase(DatabaseConnection dbconnection) : this()
      {
         // The parameterless constructor runs first, so command names and the table mapping are
         // set before the shared connection and transaction are attached.
         this.UseConnectionAndTransaction(dbconnection);
      }

      /// <summary>
      /// StoredProcedure to executed when fill by OwnerAndName method is called.
      /// </summary>
      protected string SelectByOwnerAndNameCommandName = "gp_schemaViews_SelectByOwnerAndName";

      /// <summary>
      /// Constructor for schemaViewsDataAdapterBase
      /// </summary>
      public schemaViewsDataAdapterBase()
      {
         // These are stored procedure names, not SQL text; Update builds its commands from them,
         // so a renamed procedure must be changed here too.
         this.InsertCommandName = "gp_schemaViews_Insert";
         this.UpdateCommandName = "gp_schemaViews_Update";
         this.DeleteCommandName = "gp_schemaViews_Delete";
         this.SelectAllCommandName = "gp_schemaViews_SelectAll";

         // Result sets come back named "Table" and are redirected into the "schemaViews" table, so
         // filled rows land in the typed table rather than a new one.
         this.Adapter.TableMappings.Add("Table", "schemaViews");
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
         // The base parameters are added first; procedure parameters here are bound by name, so
         // the order only matters if the provider binds by position.
         base.AddInsertCommandParameters(insertCommand);

         // Each parameter names a source column, so the adapter reads the value from that column
         // of every row it saves.
         insertCommand.Parameters.Add(
             DataObjectFactory.CreateCommandParameter(
             "@Owner",
             "Owner",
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
             "@CreateDate",
             "CreateDate",
             OleDbType.DBTimeStamp));

         insertCommand.Parameters.Add(
             DataObjectFactory.CreateCommandParameter(
             "@SQLScript",
             "SQLScript",
             OleDbType.VarWChar));

         insertCommand.Parameters.Add(
             DataObjectFactory.CreateCommandParameter(
             "@Verified",
             "Verified",
             OleDbType.Boolean));

         insertCommand.Parameters.Add(
             DataObjectFactory.CreateCommandParameter(
             "@ViewProblem",
             "ViewProblem",
             OleDbType.VarWChar,
             255));
      }

      /// <summary>
      /// Add Parameters that is used to Update records in database
      /// </summary>
      /// <param name="updateCommand">Update Command that is currently being executed</param>
      protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
      {
         base.AddUpdateCommandParameters(updateCommand);

         // The Original version carries the row's key as it was loaded, so the procedure can find
         // the stored row even when Owner or Name was edited. For example, renaming "dbo"."v1" to
         // "dbo"."v2" sends NameOriginal "v1" and Name "v2".
         updateCommand.Parameters.Add(
             DataObjectFactory.CreateCommandParameter(
             "@OwnerOriginal",
             "Owner",
             OleDbType.VarWChar,
             255,
             DataRowVersion.Original));

         updateCommand.Parameters.Add(
             DataObjectFactory.CreateCommandParameter(
             "@Owner",
             "Owner",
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

         // Non-key columns are sent only in their current version, so the key is the only thing
         // used to locate the row.
         updateCommand.Parameters.Add(
             DataObjectFactory.CreateCommandParameter(
             "@CreateDate",
             "CreateDate",
             OleDbType.DBTimeStamp));

         updateCommand.Parameters.Add(
             DataObjectFactory.CreateCommandParameter(
             "@SQLScript",
             "SQLScript",
             OleDbType.VarWChar));

         updateCommand.Parameters.Add(
             DataObjectFactory.CreateCommandParameter(
             "@Verified",
             "Verified",
             OleDbType.Boolean));

         updateCommand.Parameters.Add(
             DataObjectFactory.CreateCommandParameter(
             "@ViewProblem",
             "ViewProblem",
             OleDbType.VarWChar,
             255));
      }

      /// <summary>
      /// Add Parameters that is used to Delete records in database
      /// </summary>
      /// <param name="deleteCommand">Delete Command that is currently being executed</param>
      protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
      {
         base.AddDeleteCommandParameters(deleteCommand);

         // Owner and Name identify the row to delete; deleted rows expose only their original
         // values, which the adapter sends here.
         deleteCommand.Parameters.Add(
             DataObjectFactory.CreateCommandParameter(
             "@Owner",
             "Owner",
             OleDbType.VarWChar,
             255));

         deleteCommand.Parameters.Add(
             DataObjectFactory.CreateCommandParameter(
             "@Name",
             "Name",
             OleDbType.VarWChar,
             255));
      }

      /// <summary>
      /// Update changes in dataset with the database
      /// </summary>
      /// <param name="dataSetUpdate">DataSet having changes</param>
      /// <returns>Number of Records Updated</returns>
      public override int Update(DataSet dataSetUpdate)
      {
         // The base count is added to, so rows saved by the base class and rows saved below are
         // both reported in the return value.
         int updated = base.Update(dataSetUpdate);

         // Commands are built only on the first call and then kept; later calls reuse them and
         // only rebind the connection and transaction.
         if (this.AdapterCommands.InsertCommand == null)
         {
            // Open Connection
            DbConnection.Open();

            IDbCommand insertCommand = DataObjectFactory.CreateCommand(
                DbConnection, CommandType.StoredProcedure);
            insertCommand.CommandText = InsertCommandName;
            // The first row the procedure returns is copied back into the DataRow, so values set
            // on the server appear in the dataset after the save.
            insertCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
            AddInsertCommandParameters(insertCommand);
            this.AdapterCommands.InsertCommand = insertCommand;

            IDbCommand updateCommand = DataObjectFactory.CreateCommand(
                DbConnection, CommandType.StoredProcedure);
            updateCommand.CommandText = UpdateCommandName;
            updateCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
            AddUpdateCommandParameters(updateCommand);
            this.AdapterCommands.UpdateCommand = updateCommand;

            IDbCommand deleteCommand = DataObjectFactory.CreateCommand(
                DbConnection, CommandType.StoredProcedure);
            // The delete command keeps its default row source and has no explicit
            // FirstReturnedRecord setting.
            deleteCommand.CommandText = DeleteCommandName;
            AddDeleteCommandParameters(deleteCommand);
            this.AdapterCommands.DeleteCommand = deleteCommand;
         }
         else
         {
            // Open Connection
            DbConnection.Open();
            // The connection and transaction can change between calls, as when a transaction is
            // attached, so the kept commands are pointed at the current ones before each save.
            this.AdapterCommands.InsertCommand.Connection = (IDbConnection)DbConnection.Connection;
            this.AdapterCommands.InsertCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
            this.AdapterCommands.UpdateCommand.Connection = (IDbConnection)DbConnection.Connection;
            this.AdapterCommands.UpdateCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
            this.AdapterCommands.DeleteCommand.Connection = (IDbConnection)DbConnection.Connection;
            this.AdapterCommands.DeleteCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
         }
         try
         {
            // Only changed rows are sent: Added rows to insert, Modified rows to update, Deleted
            // rows to delete.
            updated = updated + Adapter.Update(dataSetUpdate);

         }
         finally
         {
            // Closing in finally releases the connection even when a row fails and Adapter.Update
            // throws.
            DbConnection.Close();
         }

         return updated;
      }

      /// <summary>
      /// Load DataSet with data from the database
      /// </summary>
      /// <param name="dataSetFill">DataSet which should be loaded with the data.</param>
      /// <returns>Number of Records Loaded</returns>
      public override int Fill(DataSet dataSetFill)
      {
         // Rows are added to whatever the base Fill loaded, and the total of both is returned.
         int loaded = base.Fill(dataSetFill);

         IDbCommand selectCommand = DataObjectFactory.CreateCommand(
             DbConnection, CommandType.StoredProcedure);
         selectCommand.CommandText = SelectAllCommandName;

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
         if (queryDefinition == null)
         {
            // A null query is rejected before any command is created.
            throw new ArgumentNullException("queryDefinition");
         }

         IDbCommand selectCommand = DataObjectFactory.CreateCommand(
             DbConnection, CommandType.Text);

         // An empty TableName defaults to the "viewschemaViews" source; a name given by the caller
         // is kept. TableName must not be null, or Length throws.
         if (queryDefinition.TableName.Length == 0)
         {
            queryDefinition.TableName = "viewschemaViews";
         }

         // The query writes its own SQL text and parameters into the command, which is why the
         // command type is Text and not StoredProcedure.
         queryDefinition.BuildCommand(selectCommand);

         return base.LoadFromCommand(dataSetFill, selectCommand);
      }

      /// <summary>
      /// Load DataSet with data from the database based on query formed by View fields
      /// </summary>
      /// <param name="dataSetFill">DataSet which should be loaded with the data.</param>
      /// <param name="Owner">Owner to pass through to FillByOwnerAndName query</param>
      /// <param name="Name">Name to pass through to FillByOwnerAndName query</param>
      /// <returns>Number of Records Loaded</returns>
      public int FillByOwnerAndName(DataSet dataSetFill, string Owner, string Name)
      {
         IDbCommand selectCommand = DataObjectFactory.CreateCommand(
             DbConnection, CommandType.StoredProcedure);
         // Both values go in as typed parameters and are never joined into SQL text.
         selectCommand.CommandText = SelectByOwnerAndNameCommandName;
         selectCommand.Parameters.Add(
             DataObjectFactory.CreateCommandParameter(
             "@Owner",
             OleDbType.VarWChar,
             255,
             Owner));

         selectCommand.Parameters.Add(
             DataObjectFactory.CreateCommandParameter(
             "@Name",
             OleDbType.VarWChar,
             255,
             Name));

         return LoadFromCommand(dataSetFill, selectCommand);
      }
   }
}

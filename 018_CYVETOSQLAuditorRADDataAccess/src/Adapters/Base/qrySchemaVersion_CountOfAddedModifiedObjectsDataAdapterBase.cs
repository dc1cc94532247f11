using System;
using System.Data;
using System.Data.OleDb;

using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
    /// <summary>
    /// General purpose Data Adapter class used to read from and write to a data source.
    /// </summary>
    public abstract class qrySchemaVersion_CountOfAddedModifiedObjectsDataAdapterBase : DataAccessObject
    {
        #region Declarations

        /// <summary>
        /// Kept for symmetry with the other adapters, but no method in this class reads it; Fill
        /// calls the SelectAll procedure instead.
        /// </summary>
        protected string SelectByCommandName = "gp_qrySchemaVersion_CountOfAddedModifiedObjects_SelectBy";

        #endregion

        #region Definition

        /// <summary>
        /// Default constructor
        /// </summary>
        public qrySchemaVersion_CountOfAddedModifiedObjectsDataAdapterBase() : base()
        {
            this.InsertCommandName = "gp_qrySchemaVersion_CountOfAddedModifiedObjects_Insert";
            this.UpdateCommandName = "gp_qrySchemaVersion_CountOfAddedModifiedObjects_Update";
            this.DeleteCommandName = "gp_qrySchemaVersion_CountOfAddedModifiedObjects_Delete";
            this.SelectAllCommandName = "gp_qrySchemaVersion_CountOfAddedModifiedObjects_SelectAll";

            // The provider names the first result set "Table"; this mapping makes every fill land
            // in a DataTable called qrySchemaVersion_CountOfAddedModifiedObjects, so callers and
            // typed data sets must use that exact table name.
            this.Adapter.TableMappings.Add("Table", "qrySchemaVersion_CountOfAddedModifiedObjects");
        }

        /// <summary>
        /// An overridden constructor that takes a <see cref="DatabaseConnection"/>.    
        /// </summary>
        protected qrySchemaVersion_CountOfAddedModifiedObjectsDataAdapterBase(DatabaseConnection dbconnection) : this()
        {
            // Runs after the default constructor has set the command names and table mapping, so
            // the shared connection and any open transaction apply to an adapter that is already
            // configured.
            UseConnectionAndTransaction(dbconnection);
        }

        #endregion

        #region Methods

        /// <summary>
        /// Create an instance of the <see cref="DatabaseAccessObjectFactory"/> used to prepare commands for data access based on the type of
        /// database.  
        /// </summary>
        /// <returns>Instance of DatabaseAccessObjectFactory that corresponds to the selected database.</returns>
        protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
        {
            return CYVETO.SQLAuditor.RAD.Common.CommonFactory.CreateDataObjectFactory();
        }

        /// <summary>
        /// Create and add <see cref="System.Data.IDbDataParameter"/> objects to a <see cref="IDbCommand"/> object used as the InsertCommand for a DataSet or DataTable.
        /// </summary>
        /// <param name="insertCommand"><see cref="IDbCommand"/> object to add <see cref="System.Data.IDbDataParameter"/> objects to for the DataSet or DataTable.</param>
        protected override void AddInsertCommandParameters(IDbCommand insertCommand)
        {
            base.AddInsertCommandParameters(insertCommand);
            // The source column name must match the DataTable column exactly, or the adapter
            // cannot bind the row value and the procedure receives no value for it.
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@CountOfAddedModifiedObjects", "CountOfAddedModifiedObjects", OleDbType.Integer));
        }

        /// <summary>
        /// Create and add <see cref="System.Data.IDbDataParameter"/> objects to a <see cref="IDbCommand"/> object used as the UpdateCommand for a DataSet or DataTable.
        /// </summary>
        /// <param name="updateCommand"><see cref="IDbCommand"/> object to add <see cref="System.Data.IDbDataParameter"/> objects to for the DataSet or DataTable.</param>
        protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
        {
            base.AddUpdateCommandParameters(updateCommand);
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@CountOfAddedModifiedObjects", "CountOfAddedModifiedObjects", OleDbType.Integer));
        }

        /// <summary>
        /// Create and add <see cref="System.Data.IDbDataParameter"/> objects to a <see cref="IDbCommand"/> object used as the DeleteCommand for a DataSet or DataTable.
        /// </summary>
        /// <param name="deleteCommand"><see cref="IDbCommand"/> object to add <see cref="System.Data.IDbDataParameter"/> objects to for the DataSet or DataTable.</param>
        protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
        {
            // No key parameter is added, so the delete procedure gets only what the base class
            // supplies and cannot single out a row by key.
            base.AddDeleteCommandParameters(deleteCommand);
        }

        /// <summary>
        /// A general set of functions used to save and update.<see cref="DataSet"/> used in an update operation.
        /// </summary>
        /// <param name="dataSetUpdate">The <see cref="DataSet"/> used to save or update.</param>
        /// <returns>The number of rows in the data set.</returns>
        public override int Update(DataSet dataSetUpdate)
        {
            // The base result is added to the adapter's own count below, so the method returns the
            // sum of both.
            int returnValue = base.Update(dataSetUpdate);

            // Commands are built only on the first Update; later calls reuse them and only rebind
            // connection and transaction, so changes made in the Add...Parameters overrides after
            // the first save have no effect on this instance.
            if (AdapterCommands.InsertCommand == null)
            {
                DbConnection.Open();

                //Insert command
                IDbCommand insertCommand = DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
                insertCommand.CommandText = this.InsertCommandName;
                // Values from the first row the procedure returns are copied back into the saved
                // row, which is how server-generated values reach the DataSet.
                insertCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;

                this.AddInsertCommandParameters(insertCommand);

                AdapterCommands.InsertCommand = insertCommand;

                //Update command
                IDbCommand updateCommand = DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
                updateCommand.CommandText = this.UpdateCommandName;
                updateCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;

                this.AddUpdateCommandParameters(updateCommand);

                AdapterCommands.UpdateCommand = updateCommand;

                //Delete command
                IDbCommand deleteCommand = DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
                deleteCommand.CommandText = this.DeleteCommandName;

                this.AddDeleteCommandParameters(deleteCommand);

                AdapterCommands.DeleteCommand = deleteCommand;
            }
            else
            {
                // The cached commands may still point at the connection or transaction of an
                // earlier call, so they are pointed at the current ones before the adapter runs.
                DbConnection.Open();

                AdapterCommands.InsertCommand.Connection = DbConnection.Connection;
                AdapterCommands.InsertCommand.Transaction = DbConnection.Transaction;

                AdapterCommands.UpdateCommand.Connection = DbConnection.Connection;
                AdapterCommands.UpdateCommand.Transaction = DbConnection.Transaction;

                AdapterCommands.DeleteCommand.Connection = DbConnection.Connection;
                AdapterCommands.DeleteCommand.Transaction = DbConnection.Transaction;
            }

            try
            {
                // The finally block closes the connection even when the update throws, so a failed
                // save does not leave it open.
                return returnValue + Adapter.Update(dataSetUpdate);
            }
            finally
            {
                DbConnection.Close();
            }
        }

        /// <summary>
        /// A general set of functions used to save and update.<see cref="DataSet"/> used in a fill operation.
        /// </summary>
        /// <param name="dataSetFill">The <see cref="DataSet"/> used to add rows to.</param>
        /// <returns>The number of rows added to the data set.</returns>
        public override int Fill(DataSet dataSetFill)
        {
            int returnValue = base.Fill(dataSetFill);

            IDbCommand selectByCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
            selectByCommand.CommandText = this.SelectAllCommandName;

            // Rows from the SelectAll procedure are appended to whatever the base fill loaded, and
            // the return value counts both.
            return returnValue + LoadFromCommand(dataSetFill, selectByCommand);
        }

        /// <summary>
        /// Perform a fill of the <see cref="DataSet"/> by <see cref="Query"/>
        /// </summary>
        /// <param name="dataSetFill">The <see cref="DataSet"/> used to update.</param>
        /// <param name="queryDefinition">The <see cref="Query"/> to be used for the fill operation.</param>
        /// <returns>An integer representing the number of rows in the data set.</returns>
        public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
        {
            if (queryDefinition == null)
            {
                // Checked before any command is created, so a null query fails without touching
                // the connection.
                throw new ArgumentNullException("queryDefinition");
            }

            IDbCommand selectByCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.Text);

            // An empty table name is replaced with this adapter's table, so the rows land in the
            // same DataTable the plain Fill uses; the caller's query object is changed in place.
            if (queryDefinition.TableName.Length == 0)
            {
                queryDefinition.TableName = "qrySchemaVersion_CountOfAddedModifiedObjects";
            }

            // The query writes its own SQL into the command; this is why the command type is Text
            // and not StoredProcedure.
            queryDefinition.BuildCommand(selectByCommand);

            // Unlike Fill, the base fill is not called here, so only the query's rows are counted.
            return LoadFromCommand(dataSetFill, selectByCommand);
        }

        #endregion
    }
}

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
    #region Using Directives

    using System;
    using System.Data;
    using System.Data.Common;
	using System.Data.OleDb;
	using global::RAD.AppFramework.Data;
	using global::RAD.AppFramework.QueryObjects;
	using CYVETO.SQLAuditor.RAD.Common;
	
    #endregion
    /// <summary>
    /// Data access object for the viewtblReservedWordSource table
    /// </summary>
    /// <remarks>
    /// This is the Base class, use the derived class for your application
    /// </remarks>
    public abstract class viewtblReservedWordSourceDataAdapterBase : DataAccessObject 
    {
        /// <summary>Cache a command object that reads back the last generated identity. </summary>
        private IDbCommand m_GetIdentityCommand;
        /// <summary>
        /// Initializes a new instance of Adapters.viewtblReservedWordSourceDataAdapterBase and assigns a database connection to it
        /// </summary>
        protected viewtblReservedWordSourceDataAdapterBase(DatabaseConnection dbconnection)
            : this()
        {
            // The parameterless constructor runs first, so the RowUpdated handler and the command
            // names are already set when the connection is attached.
            this.UseConnectionAndTransaction(dbconnection);
        }


        #region Protected variables

        /// <summary>Cache the command name for the SelectByKeywordSourceID stored procedure. </summary>
        protected string SelectByKeywordSourceIDCommandName = "gp_viewtblReservedWordSource_SelectByKeywordSourceID";

        #endregion

        #region Constructor

        /// <summary>
        /// Creates a new instance of the Adapters.viewtblReservedWordSourceDataAdapterBase class
        /// </summary>
        public viewtblReservedWordSourceDataAdapterBase()
        {
            // Set table mapping
            this.InsertCommandName = "gp_viewtblReservedWordSource_Insert";
            this.UpdateCommandName = "gp_viewtblReservedWordSource_Update";
            this.DeleteCommandName = "gp_viewtblReservedWordSource_Delete";
            this.SelectAllCommandName = "gp_viewtblReservedWordSource_SelectAll";
            // Result sets from the provider arrive under the name "Table" and are mapped here into
            // the viewtblReservedWordSource table of the dataset.
            base.Adapter.TableMappings.Add("Table", "viewtblReservedWordSource");
            m_GetIdentityCommand = DataObjectFactory.CreateCommand(CommandType.Text);
            m_GetIdentityCommand.CommandText = "SELECT @@IDENTITY";
            // After each row is sent, this handler reads the generated key back for inserted rows.
            this.RowUpdated += new RowUpdatedEventHandler(this.Adapter_RowUpdated);
        }

        private void Adapter_RowUpdated(object sender, System.Data.Common.RowUpdatedEventArgs e)
        {
            // Only successful inserts are handled; updates, deletes and failed rows are left
            // alone.
            if (e.Status == UpdateStatus.Continue && e.StatementType == StatementType.Insert)
            {
                // The query runs on the same connection as the insert, because @@IDENTITY is
                // scoped to the connection it is read on.
                m_GetIdentityCommand.Connection = e.Command.Connection;
                m_GetIdentityCommand.Transaction = e.Command.Transaction;
                // The scalar is converted through its string form; a null result would throw here
                // instead of producing a key.
                e.Row["KeywordSourceID"] = int.Parse(m_GetIdentityCommand.ExecuteScalar().ToString());	
                // Accepting the row marks it unchanged, so the new key is not counted as a pending
                // edit afterwards.
                e.Row.AcceptChanges();
            }
        }

        #endregion
        #region protecte methods

        /// <summary>Create the factory</summary>
        protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
        {
            // The factory comes from CommonFactory, as it does for the other adapters.
            return CommonFactory.CreateDataObjectFactory();
        }

        /// <summary>
        /// Updates the command parameters for the insert command before execution.
        /// </summary>
        /// <param name="insertCommand">A reference to the insert command.</param>
        protected override void AddInsertCommandParameters(IDbCommand insertCommand)
        {
            base.AddInsertCommandParameters(insertCommand);

            // Add command parameters
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@KeywordSourceID", "KeywordSourceID", OleDbType.Integer));
            // The description is capped at 50 characters, not the 255 used by the other adapters.
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@KeywordSourceDesc", "KeywordSourceDesc", OleDbType.VarWChar, 50));
        }

        /// <summary>
        /// Updates the command parameters for the update command before execution.
        /// </summary>
        /// <param name="updateCommand">A reference to the update command.</param>
        protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
        {
            base.AddUpdateCommandParameters(updateCommand);

            // Add command parameters
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@KeywordSourceIDOriginal", "KeywordSourceID", OleDbType.Integer, DataRowVersion.Original));
            // The original key finds the stored row, and this current key carries the new value.
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@KeywordSourceID", "KeywordSourceID", OleDbType.Integer));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@KeywordSourceDesc", "KeywordSourceDesc", OleDbType.VarWChar, 50));
        }

        /// <summary>
        /// Updates the command parameters for the delete command before execution.
        /// </summary>
        /// <param name="deleteCommand">A reference to the delete command.</param>
        protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
        {
            base.AddDeleteCommandParameters(deleteCommand);

            // Add command parameters
            deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@KeywordSourceID", "KeywordSourceID", OleDbType.Integer));
        }

        #endregion
        #region public methods

        /// <summary>
        /// Updates the database with the new, 
        /// changed or deleted records in the passed dataset
        /// </summary>
        /// <param name="dataSetUpdate">The dataset containing the modified rows.</param>
        /// <returns>The number of rows processed. </returns>
        public override int Update(DataSet dataSetUpdate)
        {
            // The base class's row count is added to the total returned below.
            int rowCount = base.Update( dataSetUpdate );

            // A null insert command means the command set has not been built yet; after the first
            // call the cached commands are reused.
            if (base.AdapterCommands.InsertCommand == null)
            {
                // This command will be used to insert any new data or any deleted/modified data placed back in the database
                base.DbConnection.Open();

                // Cache a reference to the Insert command object
                IDbCommand insertCommand = DataObjectFactory.CreateCommand(base.DbConnection, CommandType.StoredProcedure );
                insertCommand.CommandText = InsertCommandName;
                // The first returned record is copied into the row; the RowUpdated handler then
                // overwrites KeywordSourceID with the @@IDENTITY value.
                insertCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;

                // Dynamically populate the insert command's parameters before execution
                this.AddInsertCommandParameters(insertCommand);
                base.AdapterCommands.InsertCommand = insertCommand;


                // Cache a reference to the Update command object
                IDbCommand updateCommand = DataObjectFactory.CreateCommand(base.DbConnection, CommandType.StoredProcedure );
                updateCommand.CommandText = UpdateCommandName;
                updateCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;

                // Dynamically populate the update command's parameters before execution
                this.AddUpdateCommandParameters(updateCommand);
                base.AdapterCommands.UpdateCommand = updateCommand;


                // Cache a reference to the Delete command object
                IDbCommand deleteCommand = DataObjectFactory.CreateCommand(base.DbConnection, CommandType.StoredProcedure );
                deleteCommand.CommandText = DeleteCommandName;

                // Dynamically populate the delete command's parameters before execution
                this.AddDeleteCommandParameters(deleteCommand);
                base.AdapterCommands.DeleteCommand = deleteCommand;

            }
            else
            {
                // Opens the connection and sets transaction, already exists assume that you might have to set it again basically a risk:)
                base.DbConnection.Open();
                // Cached commands are pointed at the current connection and transaction again
                // before each update.
                base.AdapterCommands.InsertCommand.Connection = (IDbConnection) base.DbConnection.Connection;
                base.AdapterCommands.InsertCommand.Transaction = (IDbTransaction) base.DbConnection.Transaction;
                base.AdapterCommands.UpdateCommand.Connection = (IDbConnection) base.DbConnection.Connection;
                base.AdapterCommands.UpdateCommand.Transaction = (IDbTransaction) base.DbConnection.Transaction;
                base.AdapterCommands.DeleteCommand.Connection = (IDbConnection) base.DbConnection.Connection;
                base.AdapterCommands.DeleteCommand.Transaction = (IDbTransaction) base.DbConnection.Transaction;
            }

            try
            {
                // The connection opened above is always closed in the finally block, even if the
                // update throws.
                return rowCount + base.Adapter.Update( dataSetUpdate );
            }
            finally
            {
				base.DbConnection.Close(); 
            }
        }

        /// <summary>
        /// Fills the passed dataset with all data from
        /// the viewtblReservedWordSource table 
        /// </summary>
        /// <param name="dataSetFill">
        /// The dataset in which to fill the data.
        /// </param>
        /// <returns>
        /// The number of rows added to the dataset.
        /// </returns>
        public override int Fill(DataSet dataSetFill)
        {
            // First make sure nothing inherited from a base class has
            // has filled the dataset.
            int resultCount = base.Fill( dataSetFill );
            IDbCommand loadCommand  = DataObjectFactory.CreateCommand(base.DbConnection, CommandType.StoredProcedure );
            loadCommand.CommandText = this.SelectAllCommandName;

            // The total is the rows added by the base fill plus the rows loaded by the select-all
            // procedure.
            return resultCount + LoadFromCommand( dataSetFill, loadCommand );
        }

        /// <summary>
        /// Fills the passed dataset with all data from
        /// the viewtblReservedWordSource table 
        /// </summary>
        /// <param name="dataSetFill">
        /// The dataset in which to fill the data.
        /// </param>
        /// <param name="queryDefinition">
        /// The query to generate the insertion command against
        /// </param>
        /// <returns>
        /// The number of rows added to the dataset.
        /// </returns>
        public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
        {
            // A null query throws before any command is created.
            if (queryDefinition == null)
            {
                throw new ArgumentNullException("queryDefinition");
            }

            IDbCommand command  = DataObjectFactory.CreateCommand(base.DbConnection, CommandType.Text );
            // When the query has no table name, it is given this adapter's table, and the caller's
            // Query keeps that name afterwards.
            if (queryDefinition.TableName.Length == 0)
            {
                queryDefinition.TableName = "viewtblReservedWordSource";
            }

            queryDefinition.BuildCommand(command);
            return LoadFromCommand( dataSetFill, command );
        }

        /// <summary>
        /// Fills the passed dataset with the record stored in the database
        /// found by the primary key.
        /// the viewtblReservedWordSource table 
        /// </summary>
        /// <param name="dataSetFill">
        /// The dataset in which to fill the data.
        /// </param>
        /// <param name="KeywordSourceID">
        /// The primary key of the record to load.
        /// </param>
        /// <remarks>
        /// If the record is not found then an empty dataset will be returned.
        /// </remarks>
        /// <returns>
        /// The number of rows added to the dataset.
        /// </returns>
        public int FillByKeywordSourceID(DataSet dataSetFill, int KeywordSourceID)
        {
            // The key is passed by value; when no record matches, the method returns 0 and adds no
            // rows.
            IDbCommand command = DataObjectFactory.CreateCommand(base.DbConnection, CommandType.StoredProcedure);
            // Load the procedure
            command.CommandText = SelectByKeywordSourceIDCommandName;

            // Add the parameters
            command.Parameters.Add(DataObjectFactory.CreateCommandParameter( "@KeywordSourceID", OleDbType.Integer, KeywordSourceID));

            // Execute the query and return the results
            return LoadFromCommand(dataSetFill, command);
        }
        #endregion
    }
}

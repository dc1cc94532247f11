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
    /// Data access object for the gp_schemaStoredProcedures_SelectAll table
    /// </summary>
    /// <remarks>
    /// This is the Base class, use the derived class for your application
    /// </remarks>
    public abstract class gp_schemaStoredProcedures_SelectAllDataAdapterBase : DataAccessObject
    {
        /// <summary>
        /// Initializes a new instance of Adapters.gp_schemaStoredProcedures_SelectAllDataAdapterBase and assigns a database connection to it
        /// </summary>
        protected gp_schemaStoredProcedures_SelectAllDataAdapterBase(DatabaseConnection dbconnection)
            : this()
        {
            // The parameterless constructor runs first, so command names and the table mapping are
            // already set when the connection and transaction are attached here.
            this.UseConnectionAndTransaction(dbconnection);
        }


        #region Protected variables

        /// <summary>Cache the command name for the SelectByID stored procedure. </summary>
        protected string SelectByIDCommandName = "gp_gp_schemaStoredProcedures_SelectAll_SelectByID";

        #endregion

        #region Constructor

        /// <summary>
        /// Creates a new instance of the Adapters.gp_schemaStoredProcedures_SelectAllDataAdapterBase class
        /// </summary>
        public gp_schemaStoredProcedures_SelectAllDataAdapterBase()
        {
            // Set table mapping
            this.InsertCommandName = "gp_gp_schemaStoredProcedures_SelectAll_Insert";
            this.UpdateCommandName = "gp_gp_schemaStoredProcedures_SelectAll_Update";
            this.DeleteCommandName = "gp_gp_schemaStoredProcedures_SelectAll_Delete";
            this.SelectAllCommandName = "gp_gp_schemaStoredProcedures_SelectAll_SelectAll";
            // Result sets come back from the provider under the default name "Table"; this mapping
            // routes them into the gp_schemaStoredProcedures_SelectAll table of the dataset, so
            // that table name must match the one the dataset uses.
            base.Adapter.TableMappings.Add("Table", "gp_schemaStoredProcedures_SelectAll");
        }
        #endregion

        #region protecte methods

        /// <summary>Create the factory</summary>
        protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
        {
            // Every adapter in this layer takes its factory from CommonFactory, so all of them
            // build commands and parameters the same way.
            return CommonFactory.CreateDataObjectFactory();
        }

        /// <summary>
        /// Updates the command parameters for the insert command before execution.
        /// </summary>
        /// <param name="insertCommand">A reference to the insert command.</param>
        protected override void AddInsertCommandParameters(IDbCommand insertCommand)
        {
            // The base parameters are added first, so any it contributes come before the ones
            // below in the collection.
            base.AddInsertCommandParameters(insertCommand);

            // Add command parameters
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ID", "ID", OleDbType.Integer));
            // The source column names must match the dataset's column names exactly, or the
            // adapter cannot bind row values to these parameters.
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 255));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Owner", "Owner", OleDbType.VarWChar, 255));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@CreateDate", "CreateDate", OleDbType.DBTimeStamp));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Encrypted", "Encrypted", OleDbType.Boolean));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@StartUp", "StartUp", OleDbType.Boolean));
            // No size is given here, so the script text is not cut to a fixed length like Name and
            // Owner at 255.
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@SQLScript", "SQLScript", OleDbType.VarWChar));
        }

        /// <summary>
        /// Updates the command parameters for the update command before execution.
        /// </summary>
        /// <param name="updateCommand">A reference to the update command.</param>
        protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
        {
            base.AddUpdateCommandParameters(updateCommand);

            // Add command parameters
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@IDOriginal", "ID", OleDbType.Integer, DataRowVersion.Original));
            // The original ID locates the stored row, and this current ID carries the new value,
            // so a changed key can still be updated.
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ID", "ID", OleDbType.Integer));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 255));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Owner", "Owner", OleDbType.VarWChar, 255));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@CreateDate", "CreateDate", OleDbType.DBTimeStamp));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Encrypted", "Encrypted", OleDbType.Boolean));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@StartUp", "StartUp", OleDbType.Boolean));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@SQLScript", "SQLScript", OleDbType.VarWChar));
        }

        /// <summary>
        /// Updates the command parameters for the delete command before execution.
        /// </summary>
        /// <param name="deleteCommand">A reference to the delete command.</param>
        protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
        {
            base.AddDeleteCommandParameters(deleteCommand);

            // Add command parameters
            deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ID", "ID", OleDbType.Integer));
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
            // The base class may write its own changes first; its count is added to the total
            // returned below.
            int rowCount = base.Update( dataSetUpdate );

            // The commands are built only on the first call and then reused; a null insert command
            // is the sign that none exist yet.
            if (base.AdapterCommands.InsertCommand == null)
            {
                // This command will be used to insert any new data or any deleted/modified data placed back in the database
                base.DbConnection.Open();

                // Cache a reference to the Insert command object
                IDbCommand insertCommand = DataObjectFactory.CreateCommand(base.DbConnection, CommandType.StoredProcedure );
                insertCommand.CommandText = InsertCommandName;
                // The first row the procedure returns is copied back into the DataRow, so values
                // the server sets reach the dataset after the insert.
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
                // The delete command sets no UpdatedRowSource, because a deleted row has nothing
                // to read back.
                base.AdapterCommands.DeleteCommand = deleteCommand;

            }
            else
            {
                // Opens the connection and sets transaction, already exists assume that you might have to set it again basically a risk:)
                base.DbConnection.Open();
                // Cached commands may still point at an earlier connection or transaction, so both
                // are set again before each update.
                base.AdapterCommands.InsertCommand.Connection = (IDbConnection) base.DbConnection.Connection;
                base.AdapterCommands.InsertCommand.Transaction = (IDbTransaction) base.DbConnection.Transaction;
                base.AdapterCommands.UpdateCommand.Connection = (IDbConnection) base.DbConnection.Connection;
                base.AdapterCommands.UpdateCommand.Transaction = (IDbTransaction) base.DbConnection.Transaction;
                base.AdapterCommands.DeleteCommand.Connection = (IDbConnection) base.DbConnection.Connection;
                base.AdapterCommands.DeleteCommand.Transaction = (IDbTransaction) base.DbConnection.Transaction;
            }

            try
            {
                // The connection was opened in either branch above, and this finally block closes
                // it even when the update throws.
                return rowCount + base.Adapter.Update( dataSetUpdate );
            }
            finally
            {
				base.DbConnection.Close(); 
            }
        }

        /// <summary>
        /// Fills the passed dataset with all data from
        /// the gp_schemaStoredProcedures_SelectAll table 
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

            // The count returned is what the base fill added plus what the select-all procedure
            // loaded.
            return resultCount + LoadFromCommand( dataSetFill, loadCommand );
        }

        /// <summary>
        /// Fills the passed dataset with all data from
        /// the gp_schemaStoredProcedures_SelectAll table 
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
            // A null query is rejected before any command is created.
            if (queryDefinition == null)
            {
                throw new ArgumentNullException("queryDefinition");
            }

            IDbCommand command  = DataObjectFactory.CreateCommand(base.DbConnection, CommandType.Text );
            // A query with an empty table name is aimed at this adapter's table. The caller's
            // Query object is changed in place and keeps that name afterwards.
            if (queryDefinition.TableName.Length == 0)
            {
                queryDefinition.TableName = "gp_schemaStoredProcedures_SelectAll";
            }

            queryDefinition.BuildCommand(command);
            // The command built from the query is plain text, not a stored procedure.
            return LoadFromCommand( dataSetFill, command );
        }

        /// <summary>
        /// Fills the passed dataset with the record stored in the database
        /// found by the primary key.
        /// the gp_schemaStoredProcedures_SelectAll table 
        /// </summary>
        /// <param name="dataSetFill">
        /// The dataset in which to fill the data.
        /// </param>
        /// <param name="ID">
        /// The primary key of the record to load.
        /// </param>
        /// <remarks>
        /// If the record is not found then an empty dataset will be returned.
        /// </remarks>
        /// <returns>
        /// The number of rows added to the dataset.
        /// </returns>
        public int FillByID(DataSet dataSetFill, int ID)
        {
            // The ID goes in as a value parameter and is not bound to a column; when no row
            // matches, nothing is added and the method returns 0.
            IDbCommand command = DataObjectFactory.CreateCommand(base.DbConnection, CommandType.StoredProcedure);
            // Load the procedure
            command.CommandText = SelectByIDCommandName;

            // Add the parameters
            command.Parameters.Add(DataObjectFactory.CreateCommandParameter( "@ID", OleDbType.Integer, ID));

            // Execute the query and return the results
            return LoadFromCommand(dataSetFill, command);
        }
        #endregion
    }
}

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
    /// Data access object for the viewschemaUserDataTypes table
    /// </summary>
    /// <remarks>
    /// This is the Base class, use the derived class for your application
    /// </remarks>
    public abstract class viewschemaUserDataTypesDataAdapterBase : DataAccessObject 
    {
        /// <summary>
        /// Initializes a new instance of Adapters.viewschemaUserDataTypesDataAdapterBase and assigns a database connection to it
        /// </summary>
        protected viewschemaUserDataTypesDataAdapterBase(DatabaseConnection dbconnection)
            : this()
        {
            // The parameterless constructor runs first, so the command names and table mapping
            // exist before the connection is attached.
            this.UseConnectionAndTransaction(dbconnection);
        }


        #region Protected variables

        /// <summary>Cache the command name for the SelectByOwnerAndName stored procedure. </summary>
        protected string SelectByOwnerAndNameCommandName = "gp_viewschemaUserDataTypes_SelectByOwnerAndName";

        #endregion

        #region Constructor

        /// <summary>
        /// Creates a new instance of the Adapters.viewschemaUserDataTypesDataAdapterBase class
        /// </summary>
        public viewschemaUserDataTypesDataAdapterBase()
        {
            // Set table mapping
            this.InsertCommandName = "gp_viewschemaUserDataTypes_Insert";
            this.UpdateCommandName = "gp_viewschemaUserDataTypes_Update";
            this.DeleteCommandName = "gp_viewschemaUserDataTypes_Delete";
            this.SelectAllCommandName = "gp_viewschemaUserDataTypes_SelectAll";
            // Provider results named "Table" are mapped into the viewschemaUserDataTypes table of
            // the dataset.
            base.Adapter.TableMappings.Add("Table", "viewschemaUserDataTypes");
        }
        #endregion

        #region protecte methods

        /// <summary>Create the factory</summary>
        protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
        {
            // The factory comes from CommonFactory, so commands and parameters are built the same
            // way as in the other adapters.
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
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Owner", "Owner", OleDbType.VarWChar, 255));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 255));
            // The flags are sent as OLE DB booleans, and Length, NumericPrecision and NumericScale
            // as integers.
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@AllowNulls", "AllowNulls", OleDbType.Boolean));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@AllowIdentity", "AllowIdentity", OleDbType.Boolean));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@BaseType", "BaseType", OleDbType.VarWChar, 255));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Length", "Length", OleDbType.Integer));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@NumericPrecision", "NumericPrecision", OleDbType.Integer));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@NumericScale", "NumericScale", OleDbType.Integer));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Rule", "Rule", OleDbType.VarWChar, 255));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@RuleOwner", "RuleOwner", OleDbType.VarWChar, 255));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Default", "Default", OleDbType.VarWChar, 255));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DefaultOwner", "DefaultOwner", OleDbType.VarWChar, 255));
            // The script has no size limit, unlike the string fields capped at 255.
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
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@OwnerOriginal", "Owner", OleDbType.VarWChar, 255, DataRowVersion.Original));
            // The current Owner and Name carry the new key values.
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Owner", "Owner", OleDbType.VarWChar, 255));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@NameOriginal", "Name", OleDbType.VarWChar, 255, DataRowVersion.Original));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 255));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@AllowNulls", "AllowNulls", OleDbType.Boolean));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@AllowIdentity", "AllowIdentity", OleDbType.Boolean));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@BaseType", "BaseType", OleDbType.VarWChar, 255));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Length", "Length", OleDbType.Integer));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@NumericPrecision", "NumericPrecision", OleDbType.Integer));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@NumericScale", "NumericScale", OleDbType.Integer));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Rule", "Rule", OleDbType.VarWChar, 255));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@RuleOwner", "RuleOwner", OleDbType.VarWChar, 255));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Default", "Default", OleDbType.VarWChar, 255));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DefaultOwner", "DefaultOwner", OleDbType.VarWChar, 255));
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
            deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Owner", "Owner", OleDbType.VarWChar, 255));
            deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 255));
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
            // The base class's row count is added to this adapter's own total.
            int rowCount = base.Update( dataSetUpdate );

            // The commands are built on the first call only; a null insert command is the sign
            // that none exist yet.
            if (base.AdapterCommands.InsertCommand == null)
            {
                // This command will be used to insert any new data or any deleted/modified data placed back in the database
                base.DbConnection.Open();

                // Cache a reference to the Insert command object
                IDbCommand insertCommand = DataObjectFactory.CreateCommand(base.DbConnection, CommandType.StoredProcedure );
                insertCommand.CommandText = InsertCommandName;
                // The first returned row is copied back into the DataRow after an insert.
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
                // The delete command reads nothing back, so it sets no UpdatedRowSource.
                deleteCommand.CommandText = DeleteCommandName;

                // Dynamically populate the delete command's parameters before execution
                this.AddDeleteCommandParameters(deleteCommand);
                base.AdapterCommands.DeleteCommand = deleteCommand;

            }
            else
            {
                // Opens the connection and sets transaction, already exists assume that you might have to set it again basically a risk:)
                base.DbConnection.Open();
                // Reused commands are given the current connection and transaction again, in case
                // either has changed since they were built.
                base.AdapterCommands.InsertCommand.Connection = (IDbConnection) base.DbConnection.Connection;
                base.AdapterCommands.InsertCommand.Transaction = (IDbTransaction) base.DbConnection.Transaction;
                base.AdapterCommands.UpdateCommand.Connection = (IDbConnection) base.DbConnection.Connection;
                base.AdapterCommands.UpdateCommand.Transaction = (IDbTransaction) base.DbConnection.Transaction;
                base.AdapterCommands.DeleteCommand.Connection = (IDbConnection) base.DbConnection.Connection;
                base.AdapterCommands.DeleteCommand.Transaction = (IDbTransaction) base.DbConnection.Transaction;
            }

            try
            {
                // The finally block closes the connection opened in either branch above, even when
                // the update throws.
                return rowCount + base.Adapter.Update( dataSetUpdate );
            }
            finally
            {
				base.DbConnection.Close(); 
            }
        }

        /// <summary>
        /// Fills the passed dataset with all data from
        /// the viewschemaUserDataTypes table 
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
        /// the viewschemaUserDataTypes table 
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
            // A null query is rejected before any command is built.
            if (queryDefinition == null)
            {
                throw new ArgumentNullException("queryDefinition");
            }

            IDbCommand command  = DataObjectFactory.CreateCommand(base.DbConnection, CommandType.Text );
            // An empty table name is replaced with this adapter's table, and the caller's Query
            // object keeps that change.
            if (queryDefinition.TableName.Length == 0)
            {
                queryDefinition.TableName = "viewschemaUserDataTypes";
            }

            queryDefinition.BuildCommand(command);
            return LoadFromCommand( dataSetFill, command );
        }

        /// <summary>
        /// Fills the passed dataset with the record stored in the database
        /// found by the primary key.
        /// the viewschemaUserDataTypes table 
        /// </summary>
        /// <param name="dataSetFill">
        /// The dataset in which to fill the data.
        /// </param>
        /// <param name="Owner">
        /// The first part of the primary key of the record to load.
        /// </param>
        /// <param name="Name">
        /// The second part of the primary key of the record to load.
        /// </param>
        /// <remarks>
        /// If the record is not found then an empty dataset will be returned.
        /// </remarks>
        /// <returns>
        /// The number of rows added to the dataset.
        /// </returns>
        public int FillByOwnerAndName(DataSet dataSetFill, string Owner, string Name)
        {
            // Both key parts are sent as 255-character strings; if no record matches, no rows are
            // added and the method returns 0.
            IDbCommand command = DataObjectFactory.CreateCommand(base.DbConnection, CommandType.StoredProcedure);
            // Load the procedure
            command.CommandText = SelectByOwnerAndNameCommandName;

            // Add the parameters
            command.Parameters.Add(DataObjectFactory.CreateCommandParameter( "@Owner", OleDbType.VarWChar, 255, Owner));
            command.Parameters.Add(DataObjectFactory.CreateCommandParameter( "@Name", OleDbType.VarWChar, 255, Name));

            // Execute the query and return the results
            return LoadFromCommand(dataSetFill, command);
        }
        #endregion
    }
}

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
    public abstract class gp_schemaColumns_SelectAllDataAdapterBase : DataAccessObject
    {
        #region Declarations

        /// <summary>
        /// Kept for symmetry with the other adapters, but no method in this class reads it; Fill
        /// calls the SelectAll procedure instead.
        /// </summary>
        protected string SelectByCommandName = "gp_gp_schemaColumns_SelectAll_SelectBy";

        #endregion

        #region Definition

        /// <summary>
        /// Default constructor
        /// </summary>
        public gp_schemaColumns_SelectAllDataAdapterBase() : base()
        {
            this.InsertCommandName = "gp_gp_schemaColumns_SelectAll_Insert";
            this.UpdateCommandName = "gp_gp_schemaColumns_SelectAll_Update";
            this.DeleteCommandName = "gp_gp_schemaColumns_SelectAll_Delete";
            this.SelectAllCommandName = "gp_gp_schemaColumns_SelectAll_SelectAll";

            // Maps the first result set to a DataTable named gp_schemaColumns_SelectAll; fills and
            // saves depend on this name matching the table in the DataSet.
            this.Adapter.TableMappings.Add("Table", "gp_schemaColumns_SelectAll");
        }

        /// <summary>
        /// An overridden constructor that takes a <see cref="DatabaseConnection"/>.    
        /// </summary>
        protected gp_schemaColumns_SelectAllDataAdapterBase(DatabaseConnection dbconnection) : this()
        {
            // Chained after the default constructor so the command names and mapping exist before
            // the shared connection and transaction are attached.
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
            // Each string parameter is capped at 255 characters; a longer value in the row, for
            // example a long Formula or Description, may be cut or rejected by the provider.
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectOwner", "ObjectOwner", OleDbType.VarWChar, 255));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectName", "ObjectName", OleDbType.VarWChar, 255));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 255));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectType", "ObjectType", OleDbType.VarWChar, 255));
            // Parameters are added in the same order as the insert procedure's arguments; OLE DB
            // may bind them by position, so the order must not change without changing the
            // procedure.
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Key", "Key", OleDbType.Boolean));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Datatype", "Datatype", OleDbType.VarWChar, 255));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Length", "Length", OleDbType.Integer));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Precision", "Precision", OleDbType.Integer));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Scale", "Scale", OleDbType.Integer));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Allow_Nulls", "Allow_Nulls", OleDbType.Boolean));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Default_Value", "Default_Value", OleDbType.VarWChar, 255));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Default_Object", "Default_Object", OleDbType.Boolean));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Default_Owner", "Default_Owner", OleDbType.VarWChar, 255));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Rule", "Rule", OleDbType.VarWChar, 255));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Rule_Owner", "Rule_Owner", OleDbType.VarWChar, 255));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Identity", "Identity", OleDbType.Boolean));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Identity_Seed", "Identity_Seed", OleDbType.Integer));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Identity_Increment", "Identity_Increment", OleDbType.Integer));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Is_RowGUID", "Is_RowGUID", OleDbType.Boolean));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Formula", "Formula", OleDbType.VarWChar, 255));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Collation", "Collation", OleDbType.VarWChar, 255));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Description", "Description", OleDbType.VarWChar, 255));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Order", "Order", OleDbType.Integer));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@RecCount", "RecCount", OleDbType.Integer));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@UniqueCount", "UniqueCount", OleDbType.Integer));
            // UniquePercentage is sent as a 16-bit integer, unlike the other counts, so the column
            // must hold values that fit a short, for example 0 to 100.
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@UniquePercentage", "UniquePercentage", OleDbType.SmallInt));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@IsClusteredIndexCandidate", "IsClusteredIndexCandidate", OleDbType.Boolean));
            // The insert and update lists are kept identical; a column added to one must be added
            // to the other or that procedure receives a different argument list.
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@EmptyNotNULLStringCount", "EmptyNotNULLStringCount", OleDbType.Integer));
        }

        /// <summary>
        /// Create and add <see cref="System.Data.IDbDataParameter"/> objects to a <see cref="IDbCommand"/> object used as the UpdateCommand for a DataSet or DataTable.
        /// </summary>
        /// <param name="updateCommand"><see cref="IDbCommand"/> object to add <see cref="System.Data.IDbDataParameter"/> objects to for the DataSet or DataTable.</param>
        protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
        {
            base.AddUpdateCommandParameters(updateCommand);
            // The update sends only current values and no original key, so the update procedure
            // has to find the row from these current values.
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectOwner", "ObjectOwner", OleDbType.VarWChar, 255));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectName", "ObjectName", OleDbType.VarWChar, 255));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 255));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectType", "ObjectType", OleDbType.VarWChar, 255));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Key", "Key", OleDbType.Boolean));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Datatype", "Datatype", OleDbType.VarWChar, 255));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Length", "Length", OleDbType.Integer));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Precision", "Precision", OleDbType.Integer));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Scale", "Scale", OleDbType.Integer));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Allow_Nulls", "Allow_Nulls", OleDbType.Boolean));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Default_Value", "Default_Value", OleDbType.VarWChar, 255));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Default_Object", "Default_Object", OleDbType.Boolean));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Default_Owner", "Default_Owner", OleDbType.VarWChar, 255));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Rule", "Rule", OleDbType.VarWChar, 255));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Rule_Owner", "Rule_Owner", OleDbType.VarWChar, 255));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Identity", "Identity", OleDbType.Boolean));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Identity_Seed", "Identity_Seed", OleDbType.Integer));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Identity_Increment", "Identity_Increment", OleDbType.Integer));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Is_RowGUID", "Is_RowGUID", OleDbType.Boolean));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Formula", "Formula", OleDbType.VarWChar, 255));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Collation", "Collation", OleDbType.VarWChar, 255));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Description", "Description", OleDbType.VarWChar, 255));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Order", "Order", OleDbType.Integer));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@RecCount", "RecCount", OleDbType.Integer));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@UniqueCount", "UniqueCount", OleDbType.Integer));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@UniquePercentage", "UniquePercentage", OleDbType.SmallInt));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@IsClusteredIndexCandidate", "IsClusteredIndexCandidate", OleDbType.Boolean));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@EmptyNotNULLStringCount", "EmptyNotNULLStringCount", OleDbType.Integer));
        }

        /// <summary>
        /// Create and add <see cref="System.Data.IDbDataParameter"/> objects to a <see cref="IDbCommand"/> object used as the DeleteCommand for a DataSet or DataTable.
        /// </summary>
        /// <param name="deleteCommand"><see cref="IDbCommand"/> object to add <see cref="System.Data.IDbDataParameter"/> objects to for the DataSet or DataTable.</param>
        protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
        {
            // No key parameter is added here, so the delete procedure receives only the base class
            // parameters.
            base.AddDeleteCommandParameters(deleteCommand);
        }

        /// <summary>
        /// A general set of functions used to save and update.<see cref="DataSet"/> used in an update operation.
        /// </summary>
        /// <param name="dataSetUpdate">The <see cref="DataSet"/> used to save or update.</param>
        /// <returns>The number of rows in the data set.</returns>
        public override int Update(DataSet dataSetUpdate)
        {
            int returnValue = base.Update(dataSetUpdate);

            // Commands are created once and cached; later Update calls only rebind the connection
            // and transaction.
            if (AdapterCommands.InsertCommand == null)
            {
                DbConnection.Open();

                //Insert command
                IDbCommand insertCommand = DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
                insertCommand.CommandText = this.InsertCommandName;
                // The first row returned by the insert procedure is written back into the saved
                // row.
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
                // Rebinding is needed because the cached commands may hold an earlier connection
                // or a transaction that has since ended.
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
                // The connection is closed in finally, so it is released even if a row fails to
                // save.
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

            // The return value adds the base fill count to the SelectAll row count.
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
                throw new ArgumentNullException("queryDefinition");
            }

            IDbCommand selectByCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.Text);

            // An empty table name is filled in with this adapter's table so that query results use
            // the same DataTable as the plain Fill; the passed query object keeps the change.
            if (queryDefinition.TableName.Length == 0)
            {
                queryDefinition.TableName = "gp_schemaColumns_SelectAll";
            }

            queryDefinition.BuildCommand(selectByCommand);

            return LoadFromCommand(dataSetFill, selectByCommand);
        }

        #endregion
    }
}

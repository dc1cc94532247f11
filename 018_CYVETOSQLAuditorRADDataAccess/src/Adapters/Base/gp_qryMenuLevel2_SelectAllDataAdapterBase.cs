using System;
using System.Data;
using System.Data.OleDb;

using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
    /// <summary>
    /// General purpose Data Adapter class used to read from and write to a data source.
    /// Table: gp_qryMenuLevel2_SelectAll
    /// Columns: MenuID (PK), MenuName, Category, ParentMenuID, Level, URL, Description, ImageListIndex, LastSelected
    /// </summary>
    public abstract class gp_qryMenuLevel2_SelectAllDataAdapterBase : DataAccessObject
    {
        #region Declarations

        /// <summary>
        /// Used only by FillByMenuID, which runs the stored procedure of this name.
        /// </summary>
        protected string SelectByMenuIDCommandName = "gp_gp_qryMenuLevel2_SelectAll_SelectByMenuID";

        #endregion

        #region Definition

        /// <summary>
        /// Default constructor
        /// </summary>
        public gp_qryMenuLevel2_SelectAllDataAdapterBase() : base()
        {
            this.InsertCommandName = "gp_gp_qryMenuLevel2_SelectAll_Insert";
            this.UpdateCommandName = "gp_gp_qryMenuLevel2_SelectAll_Update";
            this.DeleteCommandName = "gp_gp_qryMenuLevel2_SelectAll_Delete";
            this.SelectAllCommandName = "gp_gp_qryMenuLevel2_SelectAll_SelectAll";

            // Maps the first result set to a DataTable named gp_qryMenuLevel2_SelectAll, which
            // every fill here writes to.
            this.Adapter.TableMappings.Add("Table", "gp_qryMenuLevel2_SelectAll");
        }

        /// <summary>
        /// An overridden constructor that takes a <see cref="DatabaseConnection"/>.    
        /// </summary>
        protected gp_qryMenuLevel2_SelectAllDataAdapterBase(DatabaseConnection dbconnection) : this()
        {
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
            // MenuID is sent on insert, so the caller supplies the key; if the procedure generates
            // it, the value comes back through the first returned record.
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@MenuID", "MenuID", OleDbType.Integer));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@MenuName", "MenuName", OleDbType.VarWChar, 255));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Category", "Category", OleDbType.VarWChar, 50));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ParentMenuID", "ParentMenuID", OleDbType.Integer));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Level", "Level", OleDbType.Integer));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@URL", "URL", OleDbType.VarWChar, 255));
            // No size is given for Description, unlike the other strings, so its length is left to
            // the parameter factory and provider.
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Description", "Description", OleDbType.VarWChar));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ImageListIndex", "ImageListIndex", OleDbType.Integer));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@LastSelected", "LastSelected", OleDbType.Boolean));
        }

        /// <summary>
        /// Create and add <see cref="System.Data.IDbDataParameter"/> objects to a <see cref="IDbCommand"/> object used as the UpdateCommand for a DataSet or DataTable.
        /// </summary>
        /// <param name="updateCommand"><see cref="IDbCommand"/> object to add <see cref="System.Data.IDbDataParameter"/> objects to for the DataSet or DataTable.</param>
        protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
        {
            base.AddUpdateCommandParameters(updateCommand);
            // The original MenuID is sent alongside the current one so the procedure can find the
            // row even when the key itself was changed; the row's Original version must still hold
            // the stored key.
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@MenuIDOriginal", "MenuID", OleDbType.Integer, DataRowVersion.Original));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@MenuID", "MenuID", OleDbType.Integer));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@MenuName", "MenuName", OleDbType.VarWChar, 255));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Category", "Category", OleDbType.VarWChar, 50));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ParentMenuID", "ParentMenuID", OleDbType.Integer));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Level", "Level", OleDbType.Integer));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@URL", "URL", OleDbType.VarWChar, 255));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Description", "Description", OleDbType.VarWChar));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ImageListIndex", "ImageListIndex", OleDbType.Integer));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@LastSelected", "LastSelected", OleDbType.Boolean));
        }

        /// <summary>
        /// Create and add <see cref="System.Data.IDbDataParameter"/> objects to a <see cref="IDbCommand"/> object used as the DeleteCommand for a DataSet or DataTable.
        /// </summary>
        /// <param name="deleteCommand"><see cref="IDbCommand"/> object to add <see cref="System.Data.IDbDataParameter"/> objects to for the DataSet or DataTable.</param>
        protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
        {
            base.AddDeleteCommandParameters(deleteCommand);
            // The delete procedure finds the row by MenuID alone.
            deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@MenuID", "MenuID", OleDbType.Integer));
        }

        /// <summary>
        /// A general set of functions used to save and update.<see cref="DataSet"/> used in an update operation.
        /// </summary>
        /// <param name="dataSetUpdate">The <see cref="DataSet"/> used to save or update.</param>
        /// <returns>The number of rows in the data set.</returns>
        public override int Update(DataSet dataSetUpdate)
        {
            int returnValue = base.Update(dataSetUpdate);

            // Commands are built on the first Update only and cached on the adapter.
            if (AdapterCommands.InsertCommand == null)
            {
                DbConnection.Open();

                //Insert command
                IDbCommand insertCommand = DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
                insertCommand.CommandText = this.InsertCommandName;
                // The first returned record is copied back into the row, so values set by the
                // procedure show up in the DataSet.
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
                // Cached commands are pointed at the current connection and transaction before
                // each save.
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
                // The connection is closed in finally whether or not the save succeeds.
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

            // The base fill count is added to the rows loaded by SelectAll.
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

            // An empty table name defaults to this adapter's table so query results land beside
            // the rows from Fill; the caller's query is changed in place.
            if (queryDefinition.TableName.Length == 0)
            {
                queryDefinition.TableName = "gp_qryMenuLevel2_SelectAll";
            }

            queryDefinition.BuildCommand(selectByCommand);

            return LoadFromCommand(dataSetFill, selectByCommand);
        }

        /// <summary>
        /// Perform a by <see cref="Object"/> fill.
        /// </summary>
        /// <param name="dataSetFill">The <see cref="DataSet"/> used to update.</param>
        /// <param name="MenuID"><see cref="Object"/> by which the fill is based.</param>
        /// <returns>An integer representing the number of rows in the data set that were added.</returns>
        public int FillByMenuID(DataSet dataSetFill, int MenuID)
        {
            IDbCommand selectByCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
            selectByCommand.CommandText = this.SelectByMenuIDCommandName;

            // The MenuID value goes in as a typed integer parameter, not as text in the SQL; an ID
            // with no matching row loads nothing and returns 0.
            selectByCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@MenuID", OleDbType.Integer, MenuID));

            // Rows are added to the mapped table without clearing it, so calling this for several
            // IDs accumulates their rows.
            return LoadFromCommand(dataSetFill, selectByCommand);
        }

        #endregion
    }
}

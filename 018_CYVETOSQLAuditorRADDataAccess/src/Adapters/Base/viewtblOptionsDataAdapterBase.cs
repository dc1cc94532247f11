using System.Data;
using System.Data.OleDb;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
    /// <summary>
    /// Adapter for viewtblOptions keyed by OptionID; the insert, update and delete commands are
    /// built on the first Update call.
    /// </summary>
    public abstract class viewtblOptionsDataAdapterBase : DataAccessObject
    {

        /// <summary>
        /// Chains to the parameterless constructor so the command names and the table mapping exist
        /// before the connection is applied.
        /// </summary>
        protected viewtblOptionsDataAdapterBase(DatabaseConnection dbconnection)
            : this()
        {
            UseConnectionAndTransaction(dbconnection);
        }

        /// <summary>
        /// A protected field, so a derived class can point the OptionID lookup at another
        /// procedure.
        /// </summary>
        protected string SelectByOptionIDCommandName = "gp_viewtblOptions_SelectByOptionID";

        public viewtblOptionsDataAdapterBase()
        {
            // Populate insert, update, delete procedures list.
            // Insert procedure
            InsertCommandName = "gp_viewtblOptions_Insert";
            // Update procedure
            UpdateCommandName = "gp_viewtblOptions_Update";
            // Delete procedure
            DeleteCommandName = "gp_viewtblOptions_Delete";

            // Select all procedure
            SelectAllCommandName = "gp_viewtblOptions_SelectAll";

            // The name of default table mapping.
            Adapter.TableMappings.Add("Table", "viewtblOptions");
        }

        /// <summary>
        /// Every command and parameter this adapter creates comes from the shared common factory.
        /// </summary>
        protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
        {
            return CommonFactory.CreateDataObjectFactory();
        }

        //====== Setup parameters ======
        protected override void AddInsertCommandParameters(IDbCommand insertCommand)
        {
            // Add base parameters.
            base.AddInsertCommandParameters(insertCommand);
            // The parameter names and their order must match gp_viewtblOptions_Insert; OptionID is
            // limited to 50 characters.
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@OptionID", "OptionID", OleDbType.VarWChar, 50));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@OptionValue", "OptionValue", OleDbType.VarWChar));
        }

        protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
        {
            // Add base parameters.
            base.AddUpdateCommandParameters(updateCommand);
            // The Original row version carries the key as it was loaded, so the update can still
            // find a row whose OptionID has been changed.
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@OptionIDOriginal", "OptionID", OleDbType.VarWChar, 50
                , DataRowVersion.Original));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@OptionID", "OptionID", OleDbType.VarWChar, 50));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@OptionValue", "OptionValue", OleDbType.VarWChar));
        }

        protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
        {
            // Add base parameters.
            base.AddDeleteCommandParameters(deleteCommand);
            // Only the key is sent, since the delete procedure needs OptionID alone to find the
            // row.
            deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@OptionID", "OptionID", OleDbType.VarWChar, 50));
        }

        //====== Update, Fill, and FillByQuery ======
        /// <summary>
        /// Update DataSet using the DataAdapter for viewtblOptions table, populates the delete, insert, and update procedures, and executes the
        /// sql statement or stored procedure for selecting the rows from the viewtblOptions Table.
        /// </summary>
        /// <param name="dataSetUpdate">DataSet to update.</param>
        /// <returns>Number of records affected.</returns>
        public override int Update(DataSet dataSetUpdate)
        {
            // The base Update runs first, and its row count is added to this adapter's own count.
            int rowsAffected = base.Update(dataSetUpdate);

            // Commands are built only once: the first call creates all three, and later calls just
            // rebind the connection and transaction.
            if (AdapterCommands.InsertCommand == null)
            {
                // The connection is opened before the commands are created and stays open until
                // the finally block closes it.
                DbConnection.Open();

                // ====== Update insert, update, delete commands if necessary ======
                IDbCommand insertCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
                insertCommand.CommandText = InsertCommandName;
                // FirstReturnedRecord writes the first row the procedure returns back into the
                // DataRow, picking up any values set on the server.
                insertCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
                AddInsertCommandParameters(insertCommand);
                AdapterCommands.InsertCommand = insertCommand;

                IDbCommand updateCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
                updateCommand.CommandText = UpdateCommandName;
                updateCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
                AddUpdateCommandParameters(updateCommand);
                AdapterCommands.UpdateCommand = updateCommand;

                IDbCommand deleteCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
                deleteCommand.CommandText = DeleteCommandName;
                AddDeleteCommandParameters(deleteCommand);
                AdapterCommands.DeleteCommand = deleteCommand;
            }
            else
            {
                // Open connection to the database.
                DbConnection.Open();

                // Set connections and transactions for all adapter commands.
                AdapterCommands.InsertCommand.Connection = (IDbConnection)DbConnection.Connection;
                // The commands are rebound on every call because the connection and transaction
                // may have changed since the commands were cached.
                AdapterCommands.InsertCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
                AdapterCommands.UpdateCommand.Connection = (IDbConnection)DbConnection.Connection;
                AdapterCommands.UpdateCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
                AdapterCommands.DeleteCommand.Connection = (IDbConnection)DbConnection.Connection;
                AdapterCommands.DeleteCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
            }

            try
            {
                // The connection is closed even when Adapter.Update throws, for example on a
                // concurrency failure.
                return rowsAffected + Adapter.Update(dataSetUpdate);
            }
            finally
            {
                DbConnection.Close();
            }
        }


        // -------------------

        /// <summary>
        /// Load DataSet with rows from viewtblOptions table.
        /// </summary>
        /// <param name="dataSetFill">DataSet to Fill.</param>
        /// <returns>Number of records affected.</returns>
        public override int Fill(DataSet dataSetFill)
        {
            int rowsAffected = base.Fill(dataSetFill);

            IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
            selectCommand.CommandText = SelectAllCommandName;


            // The base Fill count is added to the stored procedure's count, so the total covers
            // both loads.
            return (rowsAffected + LoadFromCommand(dataSetFill,  selectCommand));
        }


        // -------------------

        /// <summary>
        /// Load DataSet dynamically with rows from viewtblOptions table.
        /// </summary>
        /// <param name="dataSetFill">DataSet to Fill.</param>
        /// <param name="queryDefinition">Query definition.</param>
        /// <returns>Number of records affected.</returns>
        public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
        {
            // Null is rejected here, before TableName is read, which would otherwise throw a
            // NullReferenceException.
            if (queryDefinition == null)
                throw new System.ArgumentNullException("queryDefinition");

            IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.Text);
            // An empty TableName is replaced with viewtblOptions; this changes the caller's Query
            // object.
            if (queryDefinition.TableName.Length == 0)
                queryDefinition.TableName = "viewtblOptions";
            queryDefinition.BuildCommand(selectCommand);

            return LoadFromCommand(dataSetFill, selectCommand);
        }


        // -------------------

        /// <summary>
        /// Load DataSet with rows from viewtblOptions table filtered by OptionID.
        /// </summary>
        /// <param name="dataSetFill">DataSet to Fill.</param>
        /// <param name="OptionID">@optionid</param>
        /// <returns>Number of records affected.</returns>
		public int FillByOptionID(DataSet dataSetFill, string OptionID)
		{
			IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			selectCommand.CommandText = SelectByOptionIDCommandName;
			// The size of 50 matches the OptionID key parameter used by insert, update and delete.
			selectCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@OptionID", OleDbType.VarWChar, 50, OptionID));

			return LoadFromCommand(dataSetFill,  selectCommand);
		}

    }
}

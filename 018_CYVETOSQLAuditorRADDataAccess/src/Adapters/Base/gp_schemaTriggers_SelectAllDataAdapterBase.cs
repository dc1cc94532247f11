/*
 * Loads and saves trigger-metadata rows through a DataAccessObject base. The rows live in a
 * DataTable named gp_schemaTriggers_SelectAll, and each operation calls a named stored procedure.
 * The constructor sets the procedure names and a table mapping. Update builds its insert, update
 * and delete commands on the first call from the Add*CommandParameters overrides, then reuses them
 * on later calls after pointing them at the current connection and transaction. The Fill methods
 * each build a select command and pass it to LoadFromCommand. TriggerOwner plus TriggerName act as
 * the row key for delete, for the update's original-value match and for the keyed select.
 */
using System;
using System.Data;
using System.Data.SqlTypes;
using System.Data.OleDb;
using System.EnterpriseServices;
using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
    /// <summary>
    /// Data access object (DAO) to help the Business Entity Object perform data access for the gp_schemaTriggers_SelectAll.
    /// </summary>
    public abstract class gp_schemaTriggers_SelectAllDataAdapterBase : DataAccessObject
    {
        /// <summary>
        /// Chains to the parameterless constructor first, so the command names and table mapping
        /// are set before UseConnectionAndTransaction attaches the caller's connection and
        /// transaction.
        /// </summary>
        protected gp_schemaTriggers_SelectAllDataAdapterBase(DatabaseConnection dbconnection) : this()
        {
            UseConnectionAndTransaction(dbconnection);
        }

        #region Commands
        /// <summary>
        /// Procedure used by FillByTriggerOwnerAndTriggerName; it is a protected, writable field,
        /// so a derived class can assign a different name before that method runs.
        /// </summary>
        protected string SelectByTriggerOwnerAndTriggerNameCommandName = "gp_gp_schemaTriggers_SelectAll_SelectByTriggerOwnerAndTriggerName";
		#endregion

        public gp_schemaTriggers_SelectAllDataAdapterBase() : base()
        {
            // These names are read only when Update builds its commands on the first call;
            // changing them after that has no effect on the cached commands.
            InsertCommandName = "gp_gp_schemaTriggers_SelectAll_Insert";
            UpdateCommandName = "gp_gp_schemaTriggers_SelectAll_Update";
            DeleteCommandName = "gp_gp_schemaTriggers_SelectAll_Delete";
            SelectAllCommandName = "gp_gp_schemaTriggers_SelectAll_SelectAll";
            
            
            // "Table" is the source name a data adapter gives its first result set; mapping it
            // makes filled rows land in, and Update read from, the gp_schemaTriggers_SelectAll
            // table of the DataSet.
            Adapter.TableMappings.Add("Table", "gp_schemaTriggers_SelectAll");
        }
        /// <summary>
        /// Takes the factory from CommonFactory instead of building one here.
        /// </summary>
        protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
        {
            return CommonFactory.CreateDataObjectFactory();
        }
        protected override void AddInsertCommandParameters(IDbCommand insertCommand)
        {
            base.AddInsertCommandParameters(insertCommand);
            // Each parameter takes its value from the same-named column of the DataRow being
            // saved; the string columns are capped at 255 characters.
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TriggerOwner", "TriggerOwner", OleDbType.VarWChar, 255));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TriggerName", "TriggerName", OleDbType.VarWChar, 255));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TriggerFor", "TriggerFor", OleDbType.VarWChar, 255));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TriggerForOwner", "TriggerForOwner", OleDbType.VarWChar, 255));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TriggerForName", "TriggerForName", OleDbType.VarWChar, 255));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@CreateDate", "CreateDate", OleDbType.DBTimeStamp));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Insert", "Insert", OleDbType.Boolean));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Update", "Update", OleDbType.Boolean));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Delete", "Delete", OleDbType.Boolean));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Type", "Type", OleDbType.VarWChar, 255));
            // No size is given for SQLScript, unlike the other string parameters, so it is not
            // held to the 255-character cap.
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@SQLScript", "SQLScript", OleDbType.VarWChar));
        }

        protected override void AddUpdateCommandParameters(IDbCommand updateCommand) 
        {
            base.AddUpdateCommandParameters(updateCommand);
            // The Original row version lets the procedure find the row by its key as it was before
            // the edit, so the key itself can change: renaming a trigger from trg_a to trg_b sends
            // @TriggerNameOriginal = trg_a and @TriggerName = trg_b.
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TriggerOwnerOriginal", "TriggerOwner", OleDbType.VarWChar, 255, DataRowVersion.Original));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TriggerOwner", "TriggerOwner", OleDbType.VarWChar, 255));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TriggerNameOriginal", "TriggerName", OleDbType.VarWChar, 255, DataRowVersion.Original));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TriggerName", "TriggerName", OleDbType.VarWChar, 255));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TriggerFor", "TriggerFor", OleDbType.VarWChar, 255));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TriggerForOwner", "TriggerForOwner", OleDbType.VarWChar, 255));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TriggerForName", "TriggerForName", OleDbType.VarWChar, 255));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@CreateDate", "CreateDate", OleDbType.DBTimeStamp));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Insert", "Insert", OleDbType.Boolean));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Update", "Update", OleDbType.Boolean));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Delete", "Delete", OleDbType.Boolean));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Type", "Type", OleDbType.VarWChar, 255));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@SQLScript", "SQLScript", OleDbType.VarWChar));
        }

        protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
        {
            base.AddDeleteCommandParameters(deleteCommand);
            // Delete needs only the two key columns to identify the row.
            deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TriggerOwner", "TriggerOwner", OleDbType.VarWChar, 255));
            deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TriggerName", "TriggerName", OleDbType.VarWChar, 255));
        }


        public override int Update(DataSet dataSetUpdate) 
        {
            // The base class saves first, and its row count is added to this adapter's count in
            // the return below.
            int recordCountUpdated = base.Update(dataSetUpdate);

            // Setup the Insert, Update, and Delete commands using the
            // configured command type (Text or StoredProcedures)
            // and populate the necessary parameters
            if (AdapterCommands.InsertCommand == null)
            {
                // The connection is opened here and closed in the finally block, so Adapter.Update
                // runs on an open connection.
                DbConnection.Open();

                IDbCommand cmdInsert = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
                cmdInsert.CommandText = InsertCommandName;
                // After each insert, the first row the procedure returns is copied back into the
                // DataRow, so values produced by the server show up in the DataSet.
                cmdInsert.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
                AddInsertCommandParameters(cmdInsert);
                // Once these are stored, the null check above fails on later calls, so the
                // commands are built once and reused.
                AdapterCommands.InsertCommand = cmdInsert;

                IDbCommand cmdUpdate = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
                cmdUpdate.CommandText = UpdateCommandName;
                cmdUpdate.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
                AddUpdateCommandParameters(cmdUpdate);
                AdapterCommands.UpdateCommand = cmdUpdate;

                IDbCommand cmdDelete = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
                cmdDelete.CommandText = DeleteCommandName;
                AddDeleteCommandParameters(cmdDelete);
                AdapterCommands.DeleteCommand = cmdDelete;
            }
            else
            {
                DbConnection.Open();

                // Cached commands keep the connection they were created with; rebinding them here
                // makes each save run on the current connection and inside the current
                // transaction.
                AdapterCommands.InsertCommand.Connection = DbConnection.Connection;
                AdapterCommands.InsertCommand.Transaction = DbConnection.Transaction;
                AdapterCommands.UpdateCommand.Connection = DbConnection.Connection;
                AdapterCommands.UpdateCommand.Transaction = DbConnection.Transaction;
                AdapterCommands.DeleteCommand.Connection = DbConnection.Connection;
                AdapterCommands.DeleteCommand.Transaction = DbConnection.Transaction;
            }

            try
            {
                // Perform the update operation for the real record.
                return (recordCountUpdated + Adapter.Update(dataSetUpdate));
            }
            finally
            {
                // Runs even if Adapter.Update throws, so the connection opened above is closed on
                // both success and failure.
                DbConnection.Close();
            }
        }

        public override int Fill(DataSet dataSetFill) 
        {
            // The base fill runs first, and its row count is added to the rows loaded by the
            // select-all procedure.
            int recordCountUpdated = base.Fill(dataSetFill);

            // Setup the select all and load the data
            IDbCommand cmdSelect = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
            cmdSelect.CommandText = SelectAllCommandName;
            return recordCountUpdated + LoadFromCommand(dataSetFill, cmdSelect);
        }
        /// <summary>
        /// Unlike Fill, this does not call the base version; the query object writes the text
        /// command itself.
        /// </summary>
        public override int FillByQuery(DataSet dataSetFill, global::RAD.AppFramework.QueryObjects.Query queryDefinition) 
        {
            if (queryDefinition == null)
            {
                throw new System.ArgumentNullException("queryDefinition");
            }

            IDbCommand cmdSelect = DataObjectFactory.CreateCommand(DbConnection, CommandType.Text);
            // An empty table name is replaced with the default. This changes the caller's query
            // object, so the name stays set if that object is used again.
            if (queryDefinition.TableName.Length == 0)
            {
                queryDefinition.TableName = "gp_schemaTriggers_SelectAll";
            }
                // BuildCommand must run after the table name is settled, because the name is part
                // of the command it builds.
                queryDefinition.BuildCommand(cmdSelect);
            
            return LoadFromCommand(dataSetFill, cmdSelect);
        }
        /// <summary>
        /// Rows are matched by owner and name. The return value is the count from LoadFromCommand.
        /// </summary>
        public int FillByTriggerOwnerAndTriggerName(DataSet dataSetFill, string TriggerOwner, string TriggerName) 
        {
            // Setup the select command and load the data
            IDbCommand cmdSelect = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
            cmdSelect.CommandText = SelectByTriggerOwnerAndTriggerNameCommandName;
            // Unlike the save parameters, these carry their values directly rather than binding to
            // a DataRow column.
            cmdSelect.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TriggerOwner", OleDbType.VarWChar, 255, TriggerOwner));
            cmdSelect.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TriggerName", OleDbType.VarWChar, 255, TriggerName));
            return LoadFromCommand(dataSetFill, cmdSelect);
        }
    }
}

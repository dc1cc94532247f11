/*
 * Loads rows into a DataSet table and saves that table's changes back through stored procedures
 * whose names are set in the constructor. Fill, FillByQuery and FillByColumnID each build one
 * command and pass it to LoadFromCommand. Update builds the insert, update and delete procedure
 * commands the first time it runs. On later calls it repoints them at the current connection and
 * transaction, then runs the adapter between an open and a close of DbConnection. After each
 * successful insert, a RowUpdated handler reads the new identity on the insert's own connection
 * and writes it into ColumnID.
 */
using System;
using System.Data;
using System.Data.OleDb;
using System.Data.SqlClient;
using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
    /// <summary>
    /// Abstract, so it is used through a derived class; it adds the table-specific procedure names,
    /// parameter lists and identity handling on top of DataAccessObject.
    /// </summary>
    public abstract class gp_tblOptionStandardColumns_SelectAllDataAdapterBase : DataAccessObject
    {
        /// <summary>
        /// Owned by this instance; created in the constructor and used only by this instance's
        /// handler.
        /// </summary>
        private IDbCommand m_GetIdentityCommand;
        /// <summary>
        /// The parameterless constructor runs first, so the command names, the table mapping and
        /// the identity command already exist when the given connection and transaction are
        /// attached.
        /// </summary>
        protected gp_tblOptionStandardColumns_SelectAllDataAdapterBase(DatabaseConnection dbconnection)
            : this()
        {
            this.UseConnectionAndTransaction(dbconnection);
        }
        /// <summary>
        /// Procedure run by FillByColumnID; the field is protected and not readonly, so a derived
        /// class can replace the name.
        /// </summary>
        protected string SelectByColumnIDCommandName = "gp_gp_tblOptionStandardColumns_SelectAll_SelectByColumnID";
        public gp_tblOptionStandardColumns_SelectAllDataAdapterBase()
        {
            this.InsertCommandName = "gp_gp_tblOptionStandardColumns_SelectAll_Insert";
            this.UpdateCommandName = "gp_gp_tblOptionStandardColumns_SelectAll_Update";
            this.DeleteCommandName = "gp_gp_tblOptionStandardColumns_SelectAll_Delete";
            this.SelectAllCommandName = "gp_gp_tblOptionStandardColumns_SelectAll_SelectAll";
            // Rows that a fill returns under the default source name Table are placed in the
            // DataSet table of this name, the same name FillByQuery falls back to.
            this.Adapter.TableMappings.Add("Table", "gp_tblOptionStandardColumns_SelectAll");
            // Created without a connection; Adapter_RowUpdated attaches one before each time it
            // runs.
            m_GetIdentityCommand = DataObjectFactory.CreateCommand(CommandType.Text);
            m_GetIdentityCommand.CommandText = "SELECT @@IDENTITY";
            // Hooks identity retrieval into every row the adapter processes during Update.
            this.RowUpdated += new RowUpdatedEventHandler(Adapter_RowUpdated);
        }

        /// <summary>
        /// Runs once per processed row, but acts only on inserts whose status is Continue, so
        /// failed or skipped rows and all updates and deletes are left as they are.
        /// </summary>
        private void Adapter_RowUpdated(object sender, System.Data.Common.RowUpdatedEventArgs e)
        {
            if (e.Status == UpdateStatus.Continue && e.StatementType == StatementType.Insert)
            {
                // @@IDENTITY returns the last identity value made on the current connection, so
                // the query has to run on the insert's connection and inside its transaction to
                // see the row just added.
                m_GetIdentityCommand.Connection = e.Command.Connection;
                m_GetIdentityCommand.Transaction = e.Command.Transaction;
                // The scalar is converted with ToString and int.Parse: a result of 42 becomes the
                // integer 42, while a NULL result turns into an empty string, int.Parse throws
                // FormatException, and the update stops there.
                e.Row["ColumnID"] =
                int.Parse(m_GetIdentityCommand.ExecuteScalar().ToString());
                // Marks the row Unchanged so the ColumnID written here is not treated as a pending
                // edit by a later Update.
                e.Row.AcceptChanges();
            }
        }

        protected override global::RAD.AppFramework.Data.DatabaseAccessObjectFactory CreateDataObjectFactory()
        {
            return CommonFactory.CreateDataObjectFactory();
        }

        
        /// <summary>
        /// Each parameter is bound by name to the DataRow column given second, so the adapter takes
        /// its value from that column of each inserted row; 50 and 255 are the sizes given for the
        /// text parameters.
        /// </summary>
        protected override void AddInsertCommandParameters(IDbCommand insertCommand)
        {
            base.AddInsertCommandParameters(insertCommand);

            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ColumnID", "ColumnID", OleDbType.Integer));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ColumnName", "ColumnName", OleDbType.VarWChar, 50));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Datatype", "Datatype", OleDbType.VarWChar, 50));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DefaultValue", "DefaultValue", OleDbType.VarWChar, 50));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@AllowNulls", "AllowNulls", OleDbType.Boolean));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Description", "Description", OleDbType.VarWChar, 255));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@WithCheck", "WithCheck", OleDbType.Boolean));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DataLength", "DataLength", OleDbType.Integer));
        }

        
        protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
        {
            base.AddUpdateCommandParameters(updateCommand);

            // Bound to the Original row version, so the procedure can find the stored row by the
            // ColumnID it had when loaded even if that value was changed; the next parameter
            // carries the current value.
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ColumnIDOriginal", "ColumnID", OleDbType.Integer, DataRowVersion.Original));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ColumnID", "ColumnID", OleDbType.Integer));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ColumnName", "ColumnName", OleDbType.VarWChar, 50));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Datatype", "Datatype", OleDbType.VarWChar, 50));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DefaultValue", "DefaultValue", OleDbType.VarWChar, 50));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@AllowNulls", "AllowNulls", OleDbType.Boolean));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Description", "Description", OleDbType.VarWChar, 255));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@WithCheck", "WithCheck", OleDbType.Boolean));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DataLength", "DataLength", OleDbType.Integer));
        }

        
        protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
        {
            base.AddDeleteCommandParameters(deleteCommand);

            // Only the key is sent, so the delete procedure identifies the row by ColumnID alone.
            deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ColumnID", "ColumnID", OleDbType.Integer));
        }

        
        /// <summary>
        /// Returns what base.Update reports plus the count from the adapter; for example 0 from the
        /// base and three changed rows give 3.
        /// </summary>
        public override int Update(DataSet dataSetUpdate)
        {
            int returnValue = base.Update(dataSetUpdate);

            // check if the AdapterCommands are valid
            if (this.AdapterCommands.InsertCommand == null)
            {
                // A missing insert command marks the first call, which opens the connection and
                // builds all three commands against it; later calls take the else branch and reuse
                // them.
                DbConnection.Open();

                // InsertCommand
                IDbCommand insertCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
                insertCommand.CommandText = this.InsertCommandName;
                // FirstReturnedRecord copies the first row the procedure returns back into the
                // DataRow, so values set by the database can reach the DataSet.
                insertCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
                this.AddInsertCommandParameters(insertCommand);

                this.AdapterCommands.InsertCommand = insertCommand;

                // UpdateCommand
                IDbCommand updateCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
                updateCommand.CommandText = this.UpdateCommandName;
                updateCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
                this.AddUpdateCommandParameters(updateCommand);

                this.AdapterCommands.UpdateCommand = updateCommand;

                // DeleteCommand
                IDbCommand deleteCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
                deleteCommand.CommandText = this.DeleteCommandName;
                this.AddDeleteCommandParameters(deleteCommand);

                this.AdapterCommands.DeleteCommand = deleteCommand;
            }
            else
            {
                // Commands built in an earlier call still hold the connection and transaction they
                // had then, so all three are repointed before the adapter runs.
                DbConnection.Open();
                this.AdapterCommands.InsertCommand.Connection = (IDbConnection)DbConnection.Connection;
                this.AdapterCommands.InsertCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
                this.AdapterCommands.UpdateCommand.Connection = (IDbConnection)DbConnection.Connection;
                this.AdapterCommands.UpdateCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
                this.AdapterCommands.DeleteCommand.Connection = (IDbConnection)DbConnection.Connection;
                this.AdapterCommands.DeleteCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
            }
            try
            {
                // The adapter works through the changed rows of the mapped table and raises
                // RowUpdated after each one; that is where inserted rows get their ColumnID.
                returnValue = returnValue + this.Adapter.Update(dataSetUpdate);
                return returnValue;
            }
            finally
            {
                // Runs whether or not the adapter throws, so the connection opened above is closed
                // on both paths.
                DbConnection.Close();
            }
        }

        public override int Fill(DataSet dataSetFill)
        {
           // Adds the base class's fill count to the number of rows loaded by the select-all
           // procedure.
           int returnValue = base.Fill(dataSetFill);
            IDbCommand selectAllCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
            selectAllCommand.CommandText = this.SelectAllCommandName;
            returnValue = returnValue + this.LoadFromCommand(dataSetFill, selectAllCommand);
            return returnValue;
        }

        /// <summary>
        /// A null query is rejected before any command is built.
        /// </summary>
        public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
        {
           if (queryDefinition == null)
            {
                throw new ArgumentNullException("queryDefinition");
            }
            IDbCommand queryCommand;
            queryCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.Text);
            // An empty TableName is overwritten on the caller's own Query object, so that object
            // keeps the default name after the call.
            if (queryDefinition.TableName.Length == 0)
            {
                queryDefinition.TableName = "gp_tblOptionStandardColumns_SelectAll";
            }
            // The Query writes its SQL into the command, which is why the command is created as
            // Text rather than StoredProcedure.
            queryDefinition.BuildCommand(queryCommand);
            return this.LoadFromCommand(dataSetFill, queryCommand);
        }

        public int FillByColumnID(DataSet dataSetFill, int ColumnID)
        {
            IDbCommand selectByColumnIDCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
            selectByColumnIDCommand.CommandText = this.SelectByColumnIDCommandName;
            // The ColumnID value is passed directly as the procedure's only parameter; it is not
            // bound to a DataRow column.
            selectByColumnIDCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ColumnID", OleDbType.Integer, ColumnID));
            return this.LoadFromCommand(dataSetFill, selectByColumnIDCommand);
        }
    }
}

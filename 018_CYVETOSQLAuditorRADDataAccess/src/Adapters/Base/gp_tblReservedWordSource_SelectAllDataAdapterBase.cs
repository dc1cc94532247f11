/*
 * Loads and saves a DataSet table of reserved-word sources through stored procedures named in the
 * constructor, keyed by the integer KeywordSourceID. The fill methods each build one command for
 * LoadFromCommand. Update creates the insert, update and delete procedure commands on its first
 * run and rebinds them to the current connection and transaction on later runs. It then runs the
 * adapter while DbConnection is open and closes it afterwards. A RowUpdated handler copies each
 * newly generated identity into KeywordSourceID.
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
    /// parameters and identity handling on top of DataAccessObject.
    /// </summary>
    public abstract class gp_tblReservedWordSource_SelectAllDataAdapterBase : DataAccessObject
    {
        /// <summary>
        /// Each instance has its own identity command, pointed at the insert's connection.
        /// </summary>
        private IDbCommand m_GetIdentityCommand;
        /// <summary>
        /// The parameterless constructor runs first, so names, mapping and the identity command
        /// exist before the connection and transaction are applied.
        /// </summary>
        protected gp_tblReservedWordSource_SelectAllDataAdapterBase(DatabaseConnection dbconnection)
            : this()
        {
            this.UseConnectionAndTransaction(dbconnection);
        }
        /// <summary>
        /// Procedure used by FillByKeywordSourceID; it is protected and writable, so a derived
        /// class can swap it.
        /// </summary>
        protected string SelectByKeywordSourceIDCommandName = "gp_gp_tblReservedWordSource_SelectAll_SelectByKeywordSourceID";
        public gp_tblReservedWordSource_SelectAllDataAdapterBase()
        {
            this.InsertCommandName = "gp_gp_tblReservedWordSource_SelectAll_Insert";
            this.UpdateCommandName = "gp_gp_tblReservedWordSource_SelectAll_Update";
            this.DeleteCommandName = "gp_gp_tblReservedWordSource_SelectAll_Delete";
            this.SelectAllCommandName = "gp_gp_tblReservedWordSource_SelectAll_SelectAll";
            // The fill result named Table is placed in the DataSet table of this name; FillByQuery
            // uses the same name as its default.
            this.Adapter.TableMappings.Add("Table", "gp_tblReservedWordSource_SelectAll");
            // Left without a connection here; one is assigned for each insert in
            // Adapter_RowUpdated.
            m_GetIdentityCommand = DataObjectFactory.CreateCommand(CommandType.Text);
            m_GetIdentityCommand.CommandText = "SELECT @@IDENTITY";
            this.RowUpdated += new RowUpdatedEventHandler(Adapter_RowUpdated);
        }

        /// <summary>
        /// Acts only on successful inserts (status Continue); failed or skipped rows, updates and
        /// deletes pass through untouched.
        /// </summary>
        private void Adapter_RowUpdated(object sender, System.Data.Common.RowUpdatedEventArgs e)
        {
            if (e.Status == UpdateStatus.Continue && e.StatementType == StatementType.Insert)
            {
                // @@IDENTITY is per connection, so the query is run on the insert's connection and
                // transaction to pick up the identity of the row just inserted.
                m_GetIdentityCommand.Connection = e.Command.Connection;
                m_GetIdentityCommand.Transaction = e.Command.Transaction;
                // ToString followed by int.Parse turns a result of 7 into 7; a NULL result gives
                // an empty string, which makes int.Parse throw FormatException and stops the
                // update.
                e.Row["KeywordSourceID"] =
                int.Parse(m_GetIdentityCommand.ExecuteScalar().ToString());
                // Clears the row's modified state so the key set here is not sent again as a
                // change by a later Update.
                e.Row.AcceptChanges();
            }
        }

        protected override global::RAD.AppFramework.Data.DatabaseAccessObjectFactory CreateDataObjectFactory()
        {
            return CommonFactory.CreateDataObjectFactory();
        }

        
        /// <summary>
        /// Parameters are matched to row columns by the second argument; the description is sent as
        /// text of size 50.
        /// </summary>
        protected override void AddInsertCommandParameters(IDbCommand insertCommand)
        {
            base.AddInsertCommandParameters(insertCommand);

            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@KeywordSourceID", "KeywordSourceID", OleDbType.Integer));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@KeywordSourceDesc", "KeywordSourceDesc", OleDbType.VarWChar, 50));
        }

        
        protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
        {
            base.AddUpdateCommandParameters(updateCommand);

            // Takes the key from the Original row version, so the row is still found by its loaded
            // KeywordSourceID even if the current value differs.
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@KeywordSourceIDOriginal", "KeywordSourceID", OleDbType.Integer, DataRowVersion.Original));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@KeywordSourceID", "KeywordSourceID", OleDbType.Integer));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@KeywordSourceDesc", "KeywordSourceDesc", OleDbType.VarWChar, 50));
        }

        
        protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
        {
            base.AddDeleteCommandParameters(deleteCommand);

            // The delete procedure receives only the key.
            deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@KeywordSourceID", "KeywordSourceID", OleDbType.Integer));
        }

        
        /// <summary>
        /// Result is base.Update's count plus the adapter's count of processed rows.
        /// </summary>
        public override int Update(DataSet dataSetUpdate)
        {
            int returnValue = base.Update(dataSetUpdate);

            // check if the AdapterCommands are valid
            if (this.AdapterCommands.InsertCommand == null)
            {
                // The first call, seen as a null insert command, opens the connection and builds
                // all three commands on it.
                DbConnection.Open();

                // InsertCommand
                IDbCommand insertCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
                insertCommand.CommandText = this.InsertCommandName;
                // The first row the procedure returns is written back into the DataRow.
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
                // Later calls reuse the stored commands but give them the current connection and
                // transaction, which may differ from the ones they were built with.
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
                // Rows are sent one at a time, with RowUpdated raised after each, which is where
                // new keys are filled in.
                returnValue = returnValue + this.Adapter.Update(dataSetUpdate);
                return returnValue;
            }
            finally
            {
                // Closes the connection whether the adapter succeeds or throws.
                DbConnection.Close();
            }
        }

        public override int Fill(DataSet dataSetFill)
        {
           // The total is the base fill count plus the rows loaded by the select-all procedure.
           int returnValue = base.Fill(dataSetFill);
            IDbCommand selectAllCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
            selectAllCommand.CommandText = this.SelectAllCommandName;
            returnValue = returnValue + this.LoadFromCommand(dataSetFill, selectAllCommand);
            return returnValue;
        }

        public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
        {
           // A null query throws ArgumentNullException before any command exists.
           if (queryDefinition == null)
            {
                throw new ArgumentNullException("queryDefinition");
            }
            IDbCommand queryCommand;
            queryCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.Text);
            // An empty TableName is replaced on the caller's Query object itself, not on a copy
            // made here.
            if (queryDefinition.TableName.Length == 0)
            {
                queryDefinition.TableName = "gp_tblReservedWordSource_SelectAll";
            }
            queryDefinition.BuildCommand(queryCommand);
            return this.LoadFromCommand(dataSetFill, queryCommand);
        }

        public int FillByKeywordSourceID(DataSet dataSetFill, int KeywordSourceID)
        {
            IDbCommand selectByKeywordSourceIDCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
            selectByKeywordSourceIDCommand.CommandText = this.SelectByKeywordSourceIDCommandName;
            // The key value is passed directly as the procedure's single parameter.
            selectByKeywordSourceIDCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@KeywordSourceID", OleDbType.Integer, KeywordSourceID));
            return this.LoadFromCommand(dataSetFill, selectByKeywordSourceIDCommand);
        }
    }
}

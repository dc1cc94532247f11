/*
 * Loads and saves a DataSet table of rule exceptions through stored procedures named in the
 * constructor. The key ExceptID is a string of up to 50 characters. The fill methods each build
 * one command and pass it to LoadFromCommand. Update builds the insert, update and delete
 * procedure commands on its first run and rebinds them on later runs. It then runs the adapter
 * while DbConnection is open and closes it in a finally block. There is no identity handler, so
 * every key value has to come from the DataRow.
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
    /// Abstract base holding the procedure names and parameter lists; a derived class supplies the
    /// public entry point.
    /// </summary>
    public abstract class gp_tblRuleExcept_SelectAllDataAdapterBase : DataAccessObject
    {
        /// <summary>
        /// The parameterless constructor runs first, so names and the table mapping are set before
        /// the connection and transaction are attached.
        /// </summary>
        protected gp_tblRuleExcept_SelectAllDataAdapterBase(DatabaseConnection dbconnection)
            : this()
        {
            this.UseConnectionAndTransaction(dbconnection);
        }
        /// <summary>
        /// Procedure run by FillByExceptID; protected and writable, so a derived class may change
        /// it.
        /// </summary>
        protected string SelectByExceptIDCommandName = "gp_gp_tblRuleExcept_SelectAll_SelectByExceptID";
        public gp_tblRuleExcept_SelectAllDataAdapterBase()
        {
            this.InsertCommandName = "gp_gp_tblRuleExcept_SelectAll_Insert";
            this.UpdateCommandName = "gp_gp_tblRuleExcept_SelectAll_Update";
            this.DeleteCommandName = "gp_gp_tblRuleExcept_SelectAll_Delete";
            this.SelectAllCommandName = "gp_gp_tblRuleExcept_SelectAll_SelectAll";
            // Maps the default fill result Table onto this DataSet table name, which is also
            // FillByQuery's fallback name.
            this.Adapter.TableMappings.Add("Table", "gp_tblRuleExcept_SelectAll");
        }

        protected override global::RAD.AppFramework.Data.DatabaseAccessObjectFactory CreateDataObjectFactory()
        {
            return CommonFactory.CreateDataObjectFactory();
        }

        
        protected override void AddInsertCommandParameters(IDbCommand insertCommand)
        {
            base.AddInsertCommandParameters(insertCommand);

            // ExceptID is sent from the row like any other column, because nothing in this class
            // fetches a key from the database after an insert.
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ExceptID", "ExceptID", OleDbType.VarWChar, 50));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@RuleID", "RuleID", OleDbType.VarWChar, 50));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectID", "ObjectID", OleDbType.Integer));
        }

        
        protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
        {
            base.AddUpdateCommandParameters(updateCommand);

            // The Original row version lets the procedure find the stored row by the ExceptID it
            // had when loaded, while the next parameter carries the new value.
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ExceptIDOriginal", "ExceptID", OleDbType.VarWChar, 50, DataRowVersion.Original));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ExceptID", "ExceptID", OleDbType.VarWChar, 50));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@RuleID", "RuleID", OleDbType.VarWChar, 50));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectID", "ObjectID", OleDbType.Integer));
        }

        
        protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
        {
            base.AddDeleteCommandParameters(deleteCommand);

            // Rows are deleted by ExceptID alone.
            deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ExceptID", "ExceptID", OleDbType.VarWChar, 50));
        }

        
        /// <summary>
        /// Returns base.Update's count plus the number of rows the adapter processes.
        /// </summary>
        public override int Update(DataSet dataSetUpdate)
        {
            int returnValue = base.Update(dataSetUpdate);

            // check if the AdapterCommands are valid
            if (this.AdapterCommands.InsertCommand == null)
            {
                // A null insert command means this is the first call: the connection is opened and
                // all three procedure commands are built on it.
                DbConnection.Open();

                // InsertCommand
                IDbCommand insertCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
                insertCommand.CommandText = this.InsertCommandName;
                // Values in the first row the procedure returns are copied back into the DataRow.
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
                // Commands kept from an earlier call are repointed at the current connection and
                // transaction before use.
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
                // Sends each changed row of the mapped table to the matching procedure.
                returnValue = returnValue + this.Adapter.Update(dataSetUpdate);
                return returnValue;
            }
            finally
            {
                // Closes the connection even if the update throws.
                DbConnection.Close();
            }
        }

        public override int Fill(DataSet dataSetFill)
        {
           // Sums the base fill count and the rows loaded by the select-all procedure.
           int returnValue = base.Fill(dataSetFill);
            IDbCommand selectAllCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
            selectAllCommand.CommandText = this.SelectAllCommandName;
            returnValue = returnValue + this.LoadFromCommand(dataSetFill, selectAllCommand);
            return returnValue;
        }

        public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
        {
           if (queryDefinition == null)
            {
                throw new ArgumentNullException("queryDefinition");
            }
            IDbCommand queryCommand;
            queryCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.Text);
            // An empty TableName is set on the caller's Query object, which keeps that name after
            // the call.
            if (queryDefinition.TableName.Length == 0)
            {
                queryDefinition.TableName = "gp_tblRuleExcept_SelectAll";
            }
            queryDefinition.BuildCommand(queryCommand);
            return this.LoadFromCommand(dataSetFill, queryCommand);
        }

        public int FillByExceptID(DataSet dataSetFill, string ExceptID)
        {
            IDbCommand selectByExceptIDCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
            selectByExceptIDCommand.CommandText = this.SelectByExceptIDCommandName;
            // The string key is sent as text of size 50, the same size used for ExceptID in the
            // insert and update commands.
            selectByExceptIDCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ExceptID", OleDbType.VarWChar, 50, ExceptID));
            return this.LoadFromCommand(dataSetFill, selectByExceptIDCommand);
        }
    }
}

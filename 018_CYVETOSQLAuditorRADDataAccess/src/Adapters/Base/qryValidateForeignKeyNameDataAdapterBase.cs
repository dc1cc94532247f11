/*
 * Base adapter that moves rows of the qryValidateForeignKeyName table between a DataSet and stored
 * procedures. The constructors set the procedure names and the table mapping. Fill and FillByQuery
 * load rows, and Update writes changes back. Update creates its insert, update and delete commands
 * on the first call; on later calls it only points them at the current connection and transaction.
 * Fill and Update add the base class's result to their own command's count.
 */
using System;
using System.Data;
using System.Data.OleDb;
using System.Xml.Schema;
using System.Xml.Serialization;
using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
    public abstract class qryValidateForeignKeyNameDataAdapterBase : DataAccessObject
    {
        /// <summary>
        /// Runs the parameterless constructor first, so the procedure names and table mapping are
        /// in place before the given connection and its transaction are taken on.
        /// </summary>
        protected qryValidateForeignKeyNameDataAdapterBase(DatabaseConnection dbconnection) : this()
        {
            this.UseConnectionAndTransaction(dbconnection);
        }
        
        protected string SelectByCommandName = "gp_qryValidateForeignKeyName_SelectBy";
        
        public qryValidateForeignKeyNameDataAdapterBase() {
            this.InsertCommandName = "gp_qryValidateForeignKeyName_Insert";
            this.UpdateCommandName = "gp_qryValidateForeignKeyName_Update";
            this.DeleteCommandName = "gp_qryValidateForeignKeyName_Delete";		
            this.SelectAllCommandName = "gp_qryValidateForeignKeyName_SelectAll";		
            // The adapter reads results under its default source name "Table"; this mapping sends
            // them into the DataSet table qryValidateForeignKeyName, and Update(DataSet) takes its
            // changed rows from that same table.
            this.Adapter.TableMappings.Add("Table", "qryValidateForeignKeyName");
        }
        protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
        {
            return CYVETO.SQLAuditor.RAD.Common.CommonFactory.CreateDataObjectFactory();
        }
        protected override void AddInsertCommandParameters(IDbCommand insertCommand)
        {
            // Name and Summary come after any parameters the base adds. Each takes its value from
            // the row column of the same name and holds at most 255 wide characters.
            base.AddInsertCommandParameters(insertCommand);
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 255));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Summary", "Summary", OleDbType.VarWChar, 255));
        }
        protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
        {
            base.AddUpdateCommandParameters(updateCommand);
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 255));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Summary", "Summary", OleDbType.VarWChar, 255));
        }
        protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
        {
            // No key parameters are added here, so the delete procedure receives only the base
            // class's parameters.
            base.AddDeleteCommandParameters(deleteCommand);
        }
        public override int Update(DataSet dataSetUpdate)
        {
            int returnValue = base.Update(dataSetUpdate);

            // A null insert command marks the first call. All three commands are created together
            // in this branch, which is what lets the else branch touch each of them.
            if (this.AdapterCommands.InsertCommand == null) {
                this.DbConnection.Open();

                IDbCommand insertCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
                insertCommand.CommandText = this.InsertCommandName;
                // With FirstReturnedRecord, values in the first row the procedure returns are
                // copied into the DataRow that was just written.
                insertCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
                this.AddInsertCommandParameters(insertCommand);
				this.AdapterCommands.InsertCommand = insertCommand;

                IDbCommand updateCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
                updateCommand.CommandText = this.UpdateCommandName;
                updateCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
                this.AddUpdateCommandParameters(updateCommand);
				this.AdapterCommands.UpdateCommand = updateCommand;

                IDbCommand deleteCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
                deleteCommand.CommandText = this.DeleteCommandName;
                this.AddDeleteCommandParameters(deleteCommand);
				this.AdapterCommands.DeleteCommand = deleteCommand;
            }
            else
            {
                // The cached commands keep the connection they were built with, so each later call
                // rebinds them to the current connection and transaction.
                this.DbConnection.Open();
                this.AdapterCommands.InsertCommand.Connection=(IDbConnection)this.DbConnection.Connection;
                this.AdapterCommands.InsertCommand.Transaction = (IDbTransaction)this.DbConnection.Transaction;
                this.AdapterCommands.UpdateCommand.Connection=(IDbConnection)this.DbConnection.Connection;
                this.AdapterCommands.UpdateCommand.Transaction = (IDbTransaction)this.DbConnection.Transaction;
                this.AdapterCommands.DeleteCommand.Connection=(IDbConnection)this.DbConnection.Connection;
                this.AdapterCommands.DeleteCommand.Transaction = (IDbTransaction)this.DbConnection.Transaction;
            }
            try {
                // The result adds the rows the adapter wrote to the base Update's count. The
                // finally block closes the connection whether or not the write throws.
                return returnValue + this.Adapter.Update(dataSetUpdate);
            }
            finally {
                this.DbConnection.Close();
            }
        }
        public override int Fill(DataSet dataSetFill)
        {
            int returnValue = base.Fill(dataSetFill);

            IDbCommand selectAllCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
            selectAllCommand.CommandText = this.SelectAllCommandName;

            // Adds the select-all procedure's load result to the base Fill result.
            returnValue += this.LoadFromCommand(dataSetFill, selectAllCommand);
    
			return returnValue;
        }
        public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
        {
            if (queryDefinition == null)
                throw new ArgumentNullException("queryDefinition");
            IDbCommand getDataCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.Text);
            // An empty table name is replaced on the caller's Query object itself, so later uses
            // of that object keep qryValidateForeignKeyName.
            if (queryDefinition.TableName.Length == 0)
                queryDefinition.TableName = "qryValidateForeignKeyName";
            queryDefinition.BuildCommand(getDataCommand);
            return this.LoadFromCommand(dataSetFill, getDataCommand);
        }
    }
}

/*
 * Base adapter that exchanges rows of the qryValidateTriggerName table between a DataSet and
 * stored procedures. The constructors fix the procedure names and the result mapping. Fill loads
 * every row through the select-all procedure, and FillByQuery loads rows through a text command
 * built by a Query. Update builds its three write commands only on the first call and afterwards
 * rebinds them to the current connection and transaction. Fill and Update return the base class's
 * result plus the count from their own command.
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
    public abstract class qryValidateTriggerNameDataAdapterBase : DataAccessObject
    {
        /// <summary>
        /// Chaining to this() first means the procedure names and table mapping already exist when
        /// the supplied connection and transaction are adopted.
        /// </summary>
        protected qryValidateTriggerNameDataAdapterBase(DatabaseConnection dbconnection) : this()
        {
            this.UseConnectionAndTransaction(dbconnection);
        }
        
        protected string SelectByCommandName = "gp_qryValidateTriggerName_SelectBy";
        
        public qryValidateTriggerNameDataAdapterBase() {
            this.InsertCommandName = "gp_qryValidateTriggerName_Insert";
            this.UpdateCommandName = "gp_qryValidateTriggerName_Update";
            this.DeleteCommandName = "gp_qryValidateTriggerName_Delete";		
            this.SelectAllCommandName = "gp_qryValidateTriggerName_SelectAll";		
            // Adapter results under the default source name "Table" go into the
            // qryValidateTriggerName DataTable, which is also the table Update reads its changes
            // from.
            this.Adapter.TableMappings.Add("Table", "qryValidateTriggerName");
        }
        protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
        {
            return CYVETO.SQLAuditor.RAD.Common.CommonFactory.CreateDataObjectFactory();
        }
        protected override void AddInsertCommandParameters(IDbCommand insertCommand)
        {
            // TriggerName and Summary follow the base parameters. Each is bound to the row column
            // of the same name and is capped at 255 wide characters.
            base.AddInsertCommandParameters(insertCommand);
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TriggerName", "TriggerName", OleDbType.VarWChar, 255));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Summary", "Summary", OleDbType.VarWChar, 255));
        }
        protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
        {
            base.AddUpdateCommandParameters(updateCommand);
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TriggerName", "TriggerName", OleDbType.VarWChar, 255));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Summary", "Summary", OleDbType.VarWChar, 255));
        }
        protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
        {
            // Nothing is added here, so deletes pass only the base class's parameters to the
            // procedure.
            base.AddDeleteCommandParameters(deleteCommand);
        }
        public override int Update(DataSet dataSetUpdate)
        {
            int returnValue = base.Update(dataSetUpdate);

            // The insert command stands for all three: this branch sets insert, update and delete
            // together, and the else branch relies on that.
            if (this.AdapterCommands.InsertCommand == null) {
                this.DbConnection.Open();

                IDbCommand insertCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
                insertCommand.CommandText = this.InsertCommandName;
                // FirstReturnedRecord writes the first row returned by the procedure back into the
                // DataRow being saved.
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
                // Commands created on an earlier call are moved onto the current connection and
                // transaction before they run again.
                this.DbConnection.Open();
                this.AdapterCommands.InsertCommand.Connection=(IDbConnection)this.DbConnection.Connection;
                this.AdapterCommands.InsertCommand.Transaction = (IDbTransaction)this.DbConnection.Transaction;
                this.AdapterCommands.UpdateCommand.Connection=(IDbConnection)this.DbConnection.Connection;
                this.AdapterCommands.UpdateCommand.Transaction = (IDbTransaction)this.DbConnection.Transaction;
                this.AdapterCommands.DeleteCommand.Connection=(IDbConnection)this.DbConnection.Connection;
                this.AdapterCommands.DeleteCommand.Transaction = (IDbTransaction)this.DbConnection.Transaction;
            }
            try {
                // The result is the base Update's count plus the rows the adapter wrote. The
                // connection is closed in finally even when the write fails.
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

            // The select-all procedure's load result is added to what the base Fill returned.
            returnValue += this.LoadFromCommand(dataSetFill, selectAllCommand);
    
			return returnValue;
        }
        public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
        {
            if (queryDefinition == null)
                throw new ArgumentNullException("queryDefinition");
            IDbCommand getDataCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.Text);
            // When the caller leaves the table name empty, it is set to qryValidateTriggerName on
            // the caller's own Query object and stays set there.
            if (queryDefinition.TableName.Length == 0)
                queryDefinition.TableName = "qryValidateTriggerName";
            queryDefinition.BuildCommand(getDataCommand);
            return this.LoadFromCommand(dataSetFill, getDataCommand);
        }
    }
}

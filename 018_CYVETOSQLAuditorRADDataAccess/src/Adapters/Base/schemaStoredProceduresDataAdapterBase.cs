/*
 * Base adapter for the schemaStoredProcedures table, whose rows are keyed by an integer ID, moving
 * them between a DataSet and stored procedures. The constructors set the procedure names and map
 * results onto the schemaStoredProcedures DataSet table. Fill loads every row, and FillByID loads
 * one ID through its own procedure. FillByQuery runs a text command built from a Query, which
 * targets viewschemaStoredProcedures by default. Update creates its insert, update and delete
 * commands on first use and afterwards rebinds them to the current connection and transaction.
 * Fill and Update add the base result to their own command's count.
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
    public abstract class schemaStoredProceduresDataAdapterBase : DataAccessObject
    {
        /// <summary>
        /// Chaining to this() first sets the procedure names and table mapping before the
        /// connection and transaction are adopted.
        /// </summary>
        protected schemaStoredProceduresDataAdapterBase(DatabaseConnection dbconnection) : this()
        {
            this.UseConnectionAndTransaction(dbconnection);
        }
        
        /// <summary>
        /// Name of the procedure that FillByID runs.
        /// </summary>
        protected string SelectByIDCommandName = "gp_schemaStoredProcedures_SelectByID";
        
        public schemaStoredProceduresDataAdapterBase() {
            this.InsertCommandName = "gp_schemaStoredProcedures_Insert";
            this.UpdateCommandName = "gp_schemaStoredProcedures_Update";
            this.DeleteCommandName = "gp_schemaStoredProcedures_Delete";		
            this.SelectAllCommandName = "gp_schemaStoredProcedures_SelectAll";		
            // Adapter results named "Table" fill the schemaStoredProcedures DataTable, and Update
            // reads its changed rows from that table.
            this.Adapter.TableMappings.Add("Table", "schemaStoredProcedures");
        }
        protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
        {
            return CYVETO.SQLAuditor.RAD.Common.CommonFactory.CreateDataObjectFactory();
        }
        protected override void AddInsertCommandParameters(IDbCommand insertCommand)
        {
            base.AddInsertCommandParameters(insertCommand);
            // The insert passes ID as a column value alongside the other fields. SQLScript has no
            // size set, unlike the 255-character Name and Owner.
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ID", "ID", OleDbType.Integer));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 255));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Owner", "Owner", OleDbType.VarWChar, 255));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@CreateDate", "CreateDate", OleDbType.DBTimeStamp));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Encrypted", "Encrypted", OleDbType.Boolean));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@StartUp", "StartUp", OleDbType.Boolean));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@SQLScript", "SQLScript", OleDbType.VarWChar));
        }
        protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
        {
            base.AddUpdateCommandParameters(updateCommand);
            // The Original version of ID lets the procedure find the stored row even when ID was
            // edited. For example, a row loaded as 5 and changed to 8 sends @IDOriginal 5 and @ID
            // 8.
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@IDOriginal", "ID", OleDbType.Integer, DataRowVersion.Original));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ID", "ID", OleDbType.Integer));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 255));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Owner", "Owner", OleDbType.VarWChar, 255));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@CreateDate", "CreateDate", OleDbType.DBTimeStamp));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Encrypted", "Encrypted", OleDbType.Boolean));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@StartUp", "StartUp", OleDbType.Boolean));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@SQLScript", "SQLScript", OleDbType.VarWChar));
        }
        protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
        {
            base.AddDeleteCommandParameters(deleteCommand);
            // ID alone identifies the row to delete.
            deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ID", "ID", OleDbType.Integer));
        }
        public override int Update(DataSet dataSetUpdate)
        {
            int returnValue = base.Update(dataSetUpdate);

            // Only the insert command is tested, because this branch sets all three commands at
            // once; the else branch relies on that.
            if (this.AdapterCommands.InsertCommand == null) {
                this.DbConnection.Open();

                IDbCommand insertCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
                insertCommand.CommandText = this.InsertCommandName;
                // FirstReturnedRecord copies the first row the procedure returns back into the
                // DataRow that was written.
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
                // Reused commands are pointed at the current connection and transaction, which may
                // differ from those in use when the commands were built.
                this.DbConnection.Open();
                this.AdapterCommands.InsertCommand.Connection=(IDbConnection)this.DbConnection.Connection;
                this.AdapterCommands.InsertCommand.Transaction = (IDbTransaction)this.DbConnection.Transaction;
                this.AdapterCommands.UpdateCommand.Connection=(IDbConnection)this.DbConnection.Connection;
                this.AdapterCommands.UpdateCommand.Transaction = (IDbTransaction)this.DbConnection.Transaction;
                this.AdapterCommands.DeleteCommand.Connection=(IDbConnection)this.DbConnection.Connection;
                this.AdapterCommands.DeleteCommand.Transaction = (IDbTransaction)this.DbConnection.Transaction;
            }
            try {
                // Returns the base count plus the rows the adapter wrote. The connection is closed
                // in finally even when the write fails.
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
            // When no table is named, the query targets viewschemaStoredProcedures rather than the
            // mapped table name, and the caller's Query keeps that value afterwards.
            if (queryDefinition.TableName.Length == 0)
                queryDefinition.TableName = "viewschemaStoredProcedures";
            queryDefinition.BuildCommand(getDataCommand);
            return this.LoadFromCommand(dataSetFill, getDataCommand);
        }
        public int FillByID(DataSet dataSetFill, int ID)
        {
            IDbCommand selectCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
            selectCommand.CommandText = this.SelectByIDCommandName;
            // This parameter takes the method argument as its value instead of naming a source
            // column, so no DataRow is involved. The method returns LoadFromCommand's result
            // alone, with no base Fill added.
            selectCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@ID", OleDbType.Integer, ID)); 

            return this.LoadFromCommand(dataSetFill, selectCommand);
        }
    }
}

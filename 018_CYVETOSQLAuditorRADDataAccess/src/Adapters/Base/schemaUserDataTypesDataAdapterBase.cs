/*
 * Base adapter for the schemaUserDataTypes table, whose rows are identified by Owner together with
 * Name, moving them between a DataSet and stored procedures. The constructors set the procedure
 * names and map results onto the schemaUserDataTypes DataSet table. Fill loads all rows, and
 * FillByOwnerAndName loads one pair through its own procedure. FillByQuery runs a text command
 * from a Query that defaults to viewschemaUserDataTypes. Update builds its write commands on the
 * first call, rebinds them to the current connection and transaction on later calls, and closes
 * the connection when the write ends. Fill and Update add the base result to their own command's
 * count.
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
    public abstract class schemaUserDataTypesDataAdapterBase : DataAccessObject
    {
        /// <summary>
        /// Calling this() first puts the procedure names and table mapping in place before the
        /// given connection and transaction are used.
        /// </summary>
        protected schemaUserDataTypesDataAdapterBase(DatabaseConnection dbconnection) : this()
        {
            this.UseConnectionAndTransaction(dbconnection);
        }
        
        /// <summary>
        /// Name of the procedure that FillByOwnerAndName runs.
        /// </summary>
        protected string SelectByOwnerAndNameCommandName = "gp_schemaUserDataTypes_SelectByOwnerAndName";
        
        public schemaUserDataTypesDataAdapterBase() {
            this.InsertCommandName = "gp_schemaUserDataTypes_Insert";
            this.UpdateCommandName = "gp_schemaUserDataTypes_Update";
            this.DeleteCommandName = "gp_schemaUserDataTypes_Delete";		
            this.SelectAllCommandName = "gp_schemaUserDataTypes_SelectAll";		
            // Results the adapter names "Table" go to the schemaUserDataTypes DataTable, the same
            // table Update reads its changes from.
            this.Adapter.TableMappings.Add("Table", "schemaUserDataTypes");
        }
        protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
        {
            return CYVETO.SQLAuditor.RAD.Common.CommonFactory.CreateDataObjectFactory();
        }
        protected override void AddInsertCommandParameters(IDbCommand insertCommand)
        {
            base.AddInsertCommandParameters(insertCommand);
            // Each parameter binds to the row column of the same name. Strings are capped at 255
            // wide characters except SQLScript, which has no size set, and Length,
            // NumericPrecision and NumericScale are sent as integers.
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Owner", "Owner", OleDbType.VarWChar, 255));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 255));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@AllowNulls", "AllowNulls", OleDbType.Boolean));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@AllowIdentity", "AllowIdentity", OleDbType.Boolean));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@BaseType", "BaseType", OleDbType.VarWChar, 255));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Length", "Length", OleDbType.Integer));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@NumericPrecision", "NumericPrecision", OleDbType.Integer));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@NumericScale", "NumericScale", OleDbType.Integer));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Rule", "Rule", OleDbType.VarWChar, 255));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@RuleOwner", "RuleOwner", OleDbType.VarWChar, 255));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Default", "Default", OleDbType.VarWChar, 255));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DefaultOwner", "DefaultOwner", OleDbType.VarWChar, 255));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@SQLScript", "SQLScript", OleDbType.VarWChar));
        }
        protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
        {
            base.AddUpdateCommandParameters(updateCommand);
            // Owner and Name are each sent twice: the Original version locates the stored row and
            // the current version carries the new value. For example, renaming dbo.Amount to
            // dbo.Money sends @OwnerOriginal dbo, @NameOriginal Amount, @Owner dbo and @Name
            // Money.
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@OwnerOriginal", "Owner", OleDbType.VarWChar, 255, DataRowVersion.Original));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Owner", "Owner", OleDbType.VarWChar, 255));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@NameOriginal", "Name", OleDbType.VarWChar, 255, DataRowVersion.Original));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 255));
            // The remaining columns are sent as current values only.
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@AllowNulls", "AllowNulls", OleDbType.Boolean));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@AllowIdentity", "AllowIdentity", OleDbType.Boolean));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@BaseType", "BaseType", OleDbType.VarWChar, 255));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Length", "Length", OleDbType.Integer));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@NumericPrecision", "NumericPrecision", OleDbType.Integer));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@NumericScale", "NumericScale", OleDbType.Integer));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Rule", "Rule", OleDbType.VarWChar, 255));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@RuleOwner", "RuleOwner", OleDbType.VarWChar, 255));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Default", "Default", OleDbType.VarWChar, 255));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DefaultOwner", "DefaultOwner", OleDbType.VarWChar, 255));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@SQLScript", "SQLScript", OleDbType.VarWChar));
        }
        protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
        {
            base.AddDeleteCommandParameters(deleteCommand);
            // Owner and Name together pick the row to delete.
            deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Owner", "Owner", OleDbType.VarWChar, 255));
            deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 255));
        }
        public override int Update(DataSet dataSetUpdate)
        {
            int returnValue = base.Update(dataSetUpdate);

            // On the first call all three commands are created together here, so checking the
            // insert command alone is enough for the else branch to use each of them.
            if (this.AdapterCommands.InsertCommand == null) {
                this.DbConnection.Open();

                IDbCommand insertCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
                insertCommand.CommandText = this.InsertCommandName;
                // FirstReturnedRecord writes the first row the procedure returns back into the
                // DataRow, so values set by the database show up in the DataSet.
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
                // Commands built on an earlier call are moved onto the current connection and
                // transaction before reuse.
                this.DbConnection.Open();
                this.AdapterCommands.InsertCommand.Connection=(IDbConnection)this.DbConnection.Connection;
                this.AdapterCommands.InsertCommand.Transaction = (IDbTransaction)this.DbConnection.Transaction;
                this.AdapterCommands.UpdateCommand.Connection=(IDbConnection)this.DbConnection.Connection;
                this.AdapterCommands.UpdateCommand.Transaction = (IDbTransaction)this.DbConnection.Transaction;
                this.AdapterCommands.DeleteCommand.Connection=(IDbConnection)this.DbConnection.Connection;
                this.AdapterCommands.DeleteCommand.Transaction = (IDbTransaction)this.DbConnection.Transaction;
            }
            try {
                // The total is the base Update's count plus the rows the adapter wrote. The
                // finally block closes the connection whether the write succeeds or throws.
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
            // A null query is refused before any command is made.
            if (queryDefinition == null)
                throw new ArgumentNullException("queryDefinition");
            IDbCommand getDataCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.Text);
            // An empty table name becomes viewschemaUserDataTypes. It is set on the caller's Query
            // object, so it stays there for later uses.
            if (queryDefinition.TableName.Length == 0)
                queryDefinition.TableName = "viewschemaUserDataTypes";
            queryDefinition.BuildCommand(getDataCommand);
            return this.LoadFromCommand(dataSetFill, getDataCommand);
        }
        public int FillByOwnerAndName(DataSet dataSetFill, string Owner, string Name)
        {
            IDbCommand selectCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
            selectCommand.CommandText = this.SelectByOwnerAndNameCommandName;
            // Both values come straight from the arguments, each capped at 255 wide characters.
            // The method returns LoadFromCommand's result alone, with no base Fill added.
            selectCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Owner", OleDbType.VarWChar, 255, Owner)); 
            selectCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Name", OleDbType.VarWChar, 255, Name)); 

            return this.LoadFromCommand(dataSetFill, selectCommand);
        }
    }
}

/*
 * Loads and saves rows of the gp_schemaDependants_SelectAll table through stored procedures whose
 * names are set in the constructor. Fill runs the select-all procedure and adds its count to the
 * base Fill count. FillByQuery runs SQL text built from a Query object and returns only its own
 * count. Update builds the insert, update and delete commands on its first call and caches them on
 * AdapterCommands. On later calls it only rebinds them to the current connection and transaction.
 * The three Add*CommandParameters overrides decide which row columns each cached command sends.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base {
    
    
    /// <summary>
    ///Base class for gp_schemaDependants_SelectAll Data Adapters in the CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base namespace.
    /// </summary>
    /// <remarks>This file is generated once, and never updated.  It is your responsibility to update the calling class, software architect, or developers if you plan on modifying the data adapter's schema and recompiling.</remarks>
    public abstract class gp_schemaDependants_SelectAllDataAdapterBase : global::RAD.AppFramework.Data.DataAccessObject {
        
        protected string SelectByCommandName = "gp_gp_schemaDependants_SelectAll_SelectBy";
        
        /// <summary>
        /// Runs the parameterless constructor first, so the command names and the table mapping are
        /// in place before the supplied connection and transaction are attached through
        /// UseConnectionAndTransaction.
        /// </summary>
        protected gp_schemaDependants_SelectAllDataAdapterBase(global::RAD.AppFramework.Data.DatabaseConnection dbconnection) : 
                this() {
            this.UseConnectionAndTransaction(dbconnection);
        }
        
        /// <summary>
        /// Sets the names of the four stored procedures that Update and Fill run. Changing a name
        /// here changes which procedure those methods call, with no other change needed in this
        /// class.
        /// </summary>
        public gp_schemaDependants_SelectAllDataAdapterBase() {
            this.InsertCommandName = "gp_gp_schemaDependants_SelectAll_Insert";
            this.UpdateCommandName = "gp_gp_schemaDependants_SelectAll_Update";
            this.DeleteCommandName = "gp_gp_schemaDependants_SelectAll_Delete";
            this.SelectAllCommandName = "gp_gp_schemaDependants_SelectAll_SelectAll";
            // Maps the adapter's default source table name "Table" to the DataTable
            // gp_schemaDependants_SelectAll, so the first result set is loaded into that table of
            // the DataSet and callers must look it up by this name.
            this.Adapter.TableMappings.Add("Table", "gp_schemaDependants_SelectAll");
            // Start custom code section (do not remove this comment)
            // End custom code section (do not remove this comment)
        }
        
        /// <summary>
        /// Returns the factory from the shared CommonFactory rather than building one here, so this
        /// adapter gets whatever factory that class is set up to produce.
        /// </summary>
        protected override global::RAD.AppFramework.Data.DatabaseAccessObjectFactory CreateDataObjectFactory() {
            // Start custom code section (do not remove this comment)
            return CYVETO.SQLAuditor.RAD.Common.CommonFactory.CreateDataObjectFactory();
            // End custom code section (do not remove this comment)
        }
        
        /// <summary>
        /// Adds one parameter per column after whatever the base adds. Each parameter is named as
        /// the column with an @ prefix and takes its value from that column of the inserted row.
        /// The parameters sit in the collection in this order, so keep it in step with the insert
        /// procedure's parameter list if the provider binds by position.
        /// </summary>
        protected override void AddInsertCommandParameters(System.Data.IDbCommand insertCommand) {
            // Start custom code section (do not remove this comment)
            base.AddInsertCommandParameters(insertCommand);
            // Text columns are declared VarWChar with size 255; the same size is used for every
            // string column in both the insert and update commands.
            insertCommand.Parameters.Add(base.DataObjectFactory.CreateCommandParameter(
                            "@DepFor"
                            , "DepFor"
                            , System.Data.OleDb.OleDbType.VarWChar
                            , 255));
            insertCommand.Parameters.Add(base.DataObjectFactory.CreateCommandParameter(
                            "@Owner"
                            , "Owner"
                            , System.Data.OleDb.OleDbType.VarWChar
                            , 255));
            insertCommand.Parameters.Add(base.DataObjectFactory.CreateCommandParameter(
                            "@Name"
                            , "Name"
                            , System.Data.OleDb.OleDbType.VarWChar
                            , 255));
            // Sequence and ObjectType are bound as Integer and ParentDep as Boolean, so the row's
            // values for these columns must convert to those types when the adapter fills the
            // parameters.
            insertCommand.Parameters.Add(base.DataObjectFactory.CreateCommandParameter(
                            "@Sequence"
                            , "Sequence"
                            , System.Data.OleDb.OleDbType.Integer));
            insertCommand.Parameters.Add(base.DataObjectFactory.CreateCommandParameter(
                            "@ParentDep"
                            , "ParentDep"
                            , System.Data.OleDb.OleDbType.Boolean));
            insertCommand.Parameters.Add(base.DataObjectFactory.CreateCommandParameter(
                            "@ObjectName"
                            , "ObjectName"
                            , System.Data.OleDb.OleDbType.VarWChar
                            , 255));
            insertCommand.Parameters.Add(base.DataObjectFactory.CreateCommandParameter(
                            "@ObjectOwner"
                            , "ObjectOwner"
                            , System.Data.OleDb.OleDbType.VarWChar
                            , 255));
            insertCommand.Parameters.Add(base.DataObjectFactory.CreateCommandParameter(
                            "@ObjectType"
                            , "ObjectType"
                            , System.Data.OleDb.OleDbType.Integer));
            // End custom code section (do not remove this comment)
        }
        
        /// <summary>
        /// Binds the same eight columns in the same order as the insert command. Every parameter
        /// reads the row's current values and none reads the Original version, so the update
        /// procedure receives only a row's edited values, not what it held when loaded.
        /// </summary>
        protected override void AddUpdateCommandParameters(System.Data.IDbCommand updateCommand) {
            // Start custom code section (do not remove this comment)
            base.AddUpdateCommandParameters(updateCommand);
            updateCommand.Parameters.Add(base.DataObjectFactory.CreateCommandParameter(
                            "@DepFor"
                            , "DepFor"
                            , System.Data.OleDb.OleDbType.VarWChar
                            , 255));
            updateCommand.Parameters.Add(base.DataObjectFactory.CreateCommandParameter(
                            "@Owner"
                            , "Owner"
                            , System.Data.OleDb.OleDbType.VarWChar
                            , 255));
            updateCommand.Parameters.Add(base.DataObjectFactory.CreateCommandParameter(
                            "@Name"
                            , "Name"
                            , System.Data.OleDb.OleDbType.VarWChar
                            , 255));
            updateCommand.Parameters.Add(base.DataObjectFactory.CreateCommandParameter(
                            "@Sequence"
                            , "Sequence"
                            , System.Data.OleDb.OleDbType.Integer));
            updateCommand.Parameters.Add(base.DataObjectFactory.CreateCommandParameter(
                            "@ParentDep"
                            , "ParentDep"
                            , System.Data.OleDb.OleDbType.Boolean));
            updateCommand.Parameters.Add(base.DataObjectFactory.CreateCommandParameter(
                            "@ObjectName"
                            , "ObjectName"
                            , System.Data.OleDb.OleDbType.VarWChar
                            , 255));
            updateCommand.Parameters.Add(base.DataObjectFactory.CreateCommandParameter(
                            "@ObjectOwner"
                            , "ObjectOwner"
                            , System.Data.OleDb.OleDbType.VarWChar
                            , 255));
            updateCommand.Parameters.Add(base.DataObjectFactory.CreateCommandParameter(
                            "@ObjectType"
                            , "ObjectType"
                            , System.Data.OleDb.OleDbType.Integer));
            // End custom code section (do not remove this comment)
        }
        
        /// <summary>
        /// Adds nothing beyond what the base adds, so the delete procedure receives only the
        /// parameters the base supplies, if any.
        /// </summary>
        protected override void AddDeleteCommandParameters(System.Data.IDbCommand deleteCommand) {
            // Start custom code section (do not remove this comment)
            base.AddDeleteCommandParameters(deleteCommand);

            // End custom code section (do not remove this comment)
        }

        /// <summary>
        /// Saves the DataSet's added, changed and deleted rows and returns the base count plus the
        /// adapter's count. Example: if base.Update returns 0 and the adapter writes 2 inserted
        /// rows and 1 edited row, the result is 3.
        /// </summary>
        public override int Update(System.Data.DataSet dataSetUpdate) {
            // Start custom code section (do not remove this comment)
            int rowsUpdated = base.Update(dataSetUpdate);

            // The insert command stands in for all three, because in this class the three are
            // assigned together in this branch. A null insert command therefore means no cached
            // commands exist yet.
            if (this.AdapterCommands.InsertCommand == null) {
                // The connection is opened before the commands are built and stays open until the
                // finally block below closes it after the adapter's Update.
                this.DbConnection.Open();
    
                System.Data.IDbCommand insertCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, System.Data.CommandType.StoredProcedure);
                insertCommand.CommandText = this.InsertCommandName;
                // FirstReturnedRecord makes the adapter copy the first row the procedure returns
                // back into the DataRow, so values the database sets during the insert appear in
                // the DataSet after Update.
                insertCommand.UpdatedRowSource = System.Data.UpdateRowSource.FirstReturnedRecord;
                this.AddInsertCommandParameters(insertCommand);
                this.AdapterCommands.InsertCommand = insertCommand;
    
                System.Data.IDbCommand updateCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, System.Data.CommandType.StoredProcedure);
                updateCommand.CommandText = this.UpdateCommandName;
                updateCommand.UpdatedRowSource = System.Data.UpdateRowSource.FirstReturnedRecord;
                this.AddUpdateCommandParameters(updateCommand);
                this.AdapterCommands.UpdateCommand = updateCommand;
    
                // The delete command sets no UpdatedRowSource, so it keeps whatever default the
                // created command has.
                System.Data.IDbCommand deleteCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, System.Data.CommandType.StoredProcedure);
                deleteCommand.CommandText = this.DeleteCommandName;
                this.AddDeleteCommandParameters(deleteCommand);
                this.AdapterCommands.DeleteCommand = deleteCommand;
            }
            else {
                // The cached commands are reused here, but the connection and transaction may have
                // changed since they were built. All three are therefore pointed at the current
                // ones before the adapter runs them.
                this.DbConnection.Open();
                this.AdapterCommands.InsertCommand.Connection = (System.Data.IDbConnection)this.DbConnection.Connection;
                this.AdapterCommands.InsertCommand.Transaction = (System.Data.IDbTransaction)this.DbConnection.Transaction;
                this.AdapterCommands.UpdateCommand.Connection = (System.Data.IDbConnection)this.DbConnection.Connection;
                this.AdapterCommands.UpdateCommand.Transaction = (System.Data.IDbTransaction)this.DbConnection.Transaction;
                this.AdapterCommands.DeleteCommand.Connection = (System.Data.IDbConnection)this.DbConnection.Connection;
                this.AdapterCommands.DeleteCommand.Transaction = (System.Data.IDbTransaction)this.DbConnection.Transaction;
            }
    
            // The close sits in finally, so the connection is closed even when the adapter throws
            // on a failing row.
            try {
                return rowsUpdated + this.Adapter.Update(dataSetUpdate);
            }
            finally {
                this.DbConnection.Close();
            }
            // End custom code section (do not remove this comment)
        }

        /// <summary>
        /// Adds the base Fill count to the rows loaded by the select-all procedure. Unlike the
        /// update commands, this command is built anew on every call and is not cached.
        /// </summary>
        public override int Fill(System.Data.DataSet dataSetFill) {
            // Start custom code section (do not remove this comment)
            int rowsFilled = base.Fill(dataSetFill);
            System.Data.IDbCommand selectAllCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, System.Data.CommandType.StoredProcedure);
            selectAllCommand.CommandText = this.SelectAllCommandName;
            return rowsFilled + this.LoadFromCommand(dataSetFill, selectAllCommand);
            // End custom code section (do not remove this comment)
        }

        /// <summary>
        /// Returns only the count from LoadFromCommand and does not call the base FillByQuery,
        /// unlike Fill.
        /// </summary>
        public override int FillByQuery(System.Data.DataSet dataSetFill, global::RAD.AppFramework.QueryObjects.Query queryDefinition) {
            // Start custom code section (do not remove this comment)
            if ((queryDefinition == null))
            {
                throw new System.ArgumentNullException("queryDefinition");
            }
            // The command is a text command, not a stored procedure, and BuildCommand below fills
            // it from the query definition.
            System.Data.IDbCommand cmd = this.DataObjectFactory.CreateCommand(this.DbConnection, System.Data.CommandType.Text);
            // An empty table name is replaced with this adapter's table name. The change is made
            // on the caller's Query object, so it keeps that name after the call returns.
            if ((queryDefinition.TableName.Length == 0))
            {
                queryDefinition.TableName = "gp_schemaDependants_SelectAll";
            }
            queryDefinition.BuildCommand(cmd);
            return this.LoadFromCommand(dataSetFill, cmd);
            // End custom code section (do not remove this comment)
        }

    }
}

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base {
    
    
    /// <summary>
    ///Base class for qrySchemaTablesWithoutTimestampColumn Data Adapters in the CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base namespace.
    /// </summary>
    /// <remarks>This file is generated once, and never updated.  It is your responsibility to update the calling class, software architect, or developers if you plan on modifying the data adapter's schema and recompiling.</remarks>
    public abstract class qrySchemaTablesWithoutTimestampColumnDataAdapterBase : global::RAD.AppFramework.Data.DataAccessObject {
        
        /// <summary>
        /// Stored procedure name for a filtered select. No method in this class reads it, so
        /// changing it has no effect here.
        /// </summary>
        protected string SelectByCommandName = "gp_qrySchemaTablesWithoutTimestampColumn_SelectBy";
        
        /// <summary>
        /// Runs the parameterless constructor first so the command names and table mapping exist
        /// before the adapter joins the caller's connection and transaction.
        /// </summary>
        protected qrySchemaTablesWithoutTimestampColumnDataAdapterBase(global::RAD.AppFramework.Data.DatabaseConnection dbconnection) : 
                this() {
            this.UseConnectionAndTransaction(dbconnection);
        }
        
        /// <summary>
        /// Command names set here must match the stored procedures in the database. The "Table"
        /// mapping sends the first result set of any fill into the
        /// qrySchemaTablesWithoutTimestampColumn table of the dataset.
        /// </summary>
        public qrySchemaTablesWithoutTimestampColumnDataAdapterBase() {
            this.InsertCommandName = "gp_qrySchemaTablesWithoutTimestampColumn_Insert";
            this.UpdateCommandName = "gp_qrySchemaTablesWithoutTimestampColumn_Update";
            this.DeleteCommandName = "gp_qrySchemaTablesWithoutTimestampColumn_Delete";
            this.SelectAllCommandName = "gp_qrySchemaTablesWithoutTimestampColumn_SelectAll";
            this.Adapter.TableMappings.Add("Table", "qrySchemaTablesWithoutTimestampColumn");
            // Start custom code section (do not remove this comment)
            // End custom code section (do not remove this comment)
        }
        
        protected override global::RAD.AppFramework.Data.DatabaseAccessObjectFactory CreateDataObjectFactory() {
            // Start custom code section (do not remove this comment)
            return CYVETO.SQLAuditor.RAD.Common.CommonFactory.CreateDataObjectFactory();
            // End custom code section (do not remove this comment)
        }
        
        protected override void AddInsertCommandParameters(System.Data.IDbCommand insertCommand) {
            // Start custom code section (do not remove this comment)
            base.AddInsertCommandParameters(insertCommand);
            insertCommand.Parameters.Add(base.DataObjectFactory.CreateCommandParameter(
                            "@TableName"
                            , "TableName"
                            , System.Data.OleDb.OleDbType.VarWChar
                            , 255));
            // End custom code section (do not remove this comment)
        }
        
        protected override void AddUpdateCommandParameters(System.Data.IDbCommand updateCommand) {
            // Start custom code section (do not remove this comment)
            base.AddUpdateCommandParameters(updateCommand);
            updateCommand.Parameters.Add(base.DataObjectFactory.CreateCommandParameter(
                            "@TableName"
                            , "TableName"
                            , System.Data.OleDb.OleDbType.VarWChar
                            , 255));
            // End custom code section (do not remove this comment)
        }
        
        /// <summary>
        /// No key parameter is added after the base ones, so the delete procedure receives only
        /// what the base class supplies.
        /// </summary>
        protected override void AddDeleteCommandParameters(System.Data.IDbCommand deleteCommand) {
            // Start custom code section (do not remove this comment)
            base.AddDeleteCommandParameters(deleteCommand);

            // End custom code section (do not remove this comment)
        }

        /// <summary>
        /// Runs the base update first and then the local adapter. The returned count is the sum of
        /// both, so rows handled by both are counted twice.
        /// </summary>
        public override int Update(System.Data.DataSet dataSetUpdate) {
            // Start custom code section (do not remove this comment)
            int rowsUpdated = base.Update(dataSetUpdate);

            // The insert command being null means the commands were never built. All three
            // commands are created together on the first call and then reused on later calls.
            if (this.AdapterCommands.InsertCommand == null) {
                this.DbConnection.Open();
    
                System.Data.IDbCommand insertCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, System.Data.CommandType.StoredProcedure);
                insertCommand.CommandText = this.InsertCommandName;
                // FirstReturnedRecord copies the first row returned by the procedure back into the
                // DataRow, so values set by the server reach the dataset after an insert or
                // update.
                insertCommand.UpdatedRowSource = System.Data.UpdateRowSource.FirstReturnedRecord;
                this.AddInsertCommandParameters(insertCommand);
                this.AdapterCommands.InsertCommand = insertCommand;
    
                System.Data.IDbCommand updateCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, System.Data.CommandType.StoredProcedure);
                updateCommand.CommandText = this.UpdateCommandName;
                updateCommand.UpdatedRowSource = System.Data.UpdateRowSource.FirstReturnedRecord;
                this.AddUpdateCommandParameters(updateCommand);
                this.AdapterCommands.UpdateCommand = updateCommand;
    
                // The delete command keeps the default UpdatedRowSource because a deleted row has
                // nothing to refresh.
                System.Data.IDbCommand deleteCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, System.Data.CommandType.StoredProcedure);
                deleteCommand.CommandText = this.DeleteCommandName;
                this.AddDeleteCommandParameters(deleteCommand);
                this.AdapterCommands.DeleteCommand = deleteCommand;
            }
            else {
                // Reused commands still point at the connection and transaction from an earlier
                // call. They are rebound each time so a connection or transaction that has changed
                // since then is used.
                this.DbConnection.Open();
                this.AdapterCommands.InsertCommand.Connection = (System.Data.IDbConnection)this.DbConnection.Connection;
                this.AdapterCommands.InsertCommand.Transaction = (System.Data.IDbTransaction)this.DbConnection.Transaction;
                this.AdapterCommands.UpdateCommand.Connection = (System.Data.IDbConnection)this.DbConnection.Connection;
                this.AdapterCommands.UpdateCommand.Transaction = (System.Data.IDbTransaction)this.DbConnection.Transaction;
                this.AdapterCommands.DeleteCommand.Connection = (System.Data.IDbConnection)this.DbConnection.Connection;
                this.AdapterCommands.DeleteCommand.Transaction = (System.Data.IDbTransaction)this.DbConnection.Transaction;
            }
    
            // The finally block closes the connection even when Adapter.Update throws. The
            // connection was opened in either branch above, before the try.
            try {
                return rowsUpdated + this.Adapter.Update(dataSetUpdate);
            }
            finally {
                this.DbConnection.Close();
            }
            // End custom code section (do not remove this comment)
        }

        /// <summary>
        /// Adds the base fill count to the rows loaded by the SelectAll procedure. Whether
        /// LoadFromCommand opens the connection itself is decided by code outside this class.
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
        /// Throws ArgumentNullException for a null query. An empty TableName on the query is
        /// replaced with this adapter's table name, and this change stays on the caller's Query
        /// object.
        /// </summary>
        public override int FillByQuery(System.Data.DataSet dataSetFill, global::RAD.AppFramework.QueryObjects.Query queryDefinition) {
            // Start custom code section (do not remove this comment)
            if ((queryDefinition == null))
            {
                throw new System.ArgumentNullException("queryDefinition");
            }
            System.Data.IDbCommand cmd = this.DataObjectFactory.CreateCommand(this.DbConnection, System.Data.CommandType.Text);
            if ((queryDefinition.TableName.Length == 0))
            {
                queryDefinition.TableName = "qrySchemaTablesWithoutTimestampColumn";
            }
            queryDefinition.BuildCommand(cmd);
            return this.LoadFromCommand(dataSetFill, cmd);
            // End custom code section (do not remove this comment)
        }

    }
}

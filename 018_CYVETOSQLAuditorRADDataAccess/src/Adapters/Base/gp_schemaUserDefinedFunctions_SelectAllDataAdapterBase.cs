/*
 * Loads and saves rows of the gp_schemaUserDefinedFunctions_SelectAll table through stored
 * procedures named in the constructor and in the SelectByIDCommandName field. Fill runs the
 * select-all procedure and FillByQuery runs SQL text built by a Query object. FillByID runs the
 * select-by-ID procedure for one ID value. Each of these hands its command to LoadFromCommand.
 * Update builds the insert, update and delete commands on its first call, caches them on
 * AdapterCommands, and on later calls rebinds them to the current connection and transaction. Rows
 * are identified by the integer ID column, which the update command sends in both its original and
 * current form.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base {
    
    
    /// <summary>
    ///Base class for gp_schemaUserDefinedFunctions_SelectAll Data Adapters in the CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base namespace.
    /// </summary>
    /// <remarks>This file is generated once, and never updated.  It is your responsibility to update the calling class, software architect, or developers if you plan on modifying the data adapter's schema and recompiling.</remarks>
    public abstract class gp_schemaUserDefinedFunctions_SelectAllDataAdapterBase : global::RAD.AppFramework.Data.DataAccessObject {
        
        /// <summary>
        /// Names the stored procedure that FillByID runs. Unlike the other command names, it is a
        /// field of this class set at declaration rather than in the constructor.
        /// </summary>
        protected string SelectByIDCommandName = "gp_gp_schemaUserDefinedFunctions_SelectAll_SelectByID";
        
        /// <summary>
        /// Runs the parameterless constructor first, so the command names and the table mapping
        /// exist before the supplied connection and transaction are attached.
        /// </summary>
        protected gp_schemaUserDefinedFunctions_SelectAllDataAdapterBase(global::RAD.AppFramework.Data.DatabaseConnection dbconnection) : 
                this() {
            this.UseConnectionAndTransaction(dbconnection);
        }
        
        /// <summary>
        /// Sets the names of the four procedures that Update and Fill run; changing one here
        /// changes which procedure is called.
        /// </summary>
        public gp_schemaUserDefinedFunctions_SelectAllDataAdapterBase() {
            this.InsertCommandName = "gp_gp_schemaUserDefinedFunctions_SelectAll_Insert";
            this.UpdateCommandName = "gp_gp_schemaUserDefinedFunctions_SelectAll_Update";
            this.DeleteCommandName = "gp_gp_schemaUserDefinedFunctions_SelectAll_Delete";
            this.SelectAllCommandName = "gp_gp_schemaUserDefinedFunctions_SelectAll_SelectAll";
            // Maps the default source table name "Table" to the DataTable
            // gp_schemaUserDefinedFunctions_SelectAll, so the first result set is loaded into that
            // table of the DataSet.
            this.Adapter.TableMappings.Add("Table", "gp_schemaUserDefinedFunctions_SelectAll");
            // Start custom code section (do not remove this comment)
            // End custom code section (do not remove this comment)
        }
        
        /// <summary>
        /// Returns the factory from the shared CommonFactory rather than building one here.
        /// </summary>
        protected override global::RAD.AppFramework.Data.DatabaseAccessObjectFactory CreateDataObjectFactory() {
            // Start custom code section (do not remove this comment)
            return CYVETO.SQLAuditor.RAD.Common.CommonFactory.CreateDataObjectFactory();
            // End custom code section (do not remove this comment)
        }
        
        /// <summary>
        /// Adds one parameter per column after whatever the base adds, each named as the column
        /// with an @ prefix and filled from that column of the inserted row. ID is sent with the
        /// others, so the insert procedure receives the row's ID as it stands in the DataSet.
        /// </summary>
        protected override void AddInsertCommandParameters(System.Data.IDbCommand insertCommand) {
            // Start custom code section (do not remove this comment)
            base.AddInsertCommandParameters(insertCommand);
            insertCommand.Parameters.Add(base.DataObjectFactory.CreateCommandParameter(
                            "@ID"
                            , "ID"
                            , System.Data.OleDb.OleDbType.Integer));
            insertCommand.Parameters.Add(base.DataObjectFactory.CreateCommandParameter(
                            "@Name"
                            , "Name"
                            , System.Data.OleDb.OleDbType.VarWChar
                            , 255));
            insertCommand.Parameters.Add(base.DataObjectFactory.CreateCommandParameter(
                            "@Owner"
                            , "Owner"
                            , System.Data.OleDb.OleDbType.VarWChar
                            , 255));
            // CreateDate is declared DBTimeStamp, the OleDb type for a date and time value.
            insertCommand.Parameters.Add(base.DataObjectFactory.CreateCommandParameter(
                            "@CreateDate"
                            , "CreateDate"
                            , System.Data.OleDb.OleDbType.DBTimeStamp));
            // Encrypted, IsDeterministic and IsSchemaBound are each bound as Boolean.
            insertCommand.Parameters.Add(base.DataObjectFactory.CreateCommandParameter(
                            "@Encrypted"
                            , "Encrypted"
                            , System.Data.OleDb.OleDbType.Boolean));
            insertCommand.Parameters.Add(base.DataObjectFactory.CreateCommandParameter(
                            "@IsDeterministic"
                            , "IsDeterministic"
                            , System.Data.OleDb.OleDbType.Boolean));
            insertCommand.Parameters.Add(base.DataObjectFactory.CreateCommandParameter(
                            "@IsSchemaBound"
                            , "IsSchemaBound"
                            , System.Data.OleDb.OleDbType.Boolean));
            insertCommand.Parameters.Add(base.DataObjectFactory.CreateCommandParameter(
                            "@Type"
                            , "Type"
                            , System.Data.OleDb.OleDbType.VarWChar
                            , 255));
            // SQLScript is passed with no size argument, unlike the other text columns, which are
            // declared with size 255.
            insertCommand.Parameters.Add(base.DataObjectFactory.CreateCommandParameter(
                            "@SQLScript"
                            , "SQLScript"
                            , System.Data.OleDb.OleDbType.VarWChar));
            // End custom code section (do not remove this comment)
        }
        
        /// <summary>
        /// Binds the same columns as the insert command, in the same order, with one extra
        /// parameter placed first that carries the row's original ID.
        /// </summary>
        protected override void AddUpdateCommandParameters(System.Data.IDbCommand updateCommand) {
            // Start custom code section (do not remove this comment)
            base.AddUpdateCommandParameters(updateCommand);
            // DataRowVersion.Original makes this parameter read the ID the row had when it was
            // loaded or its changes last accepted, while @ID below reads the current ID. Example:
            // a row loaded with ID 7 and edited to ID 9 sends @IDOriginal = 7 and @ID = 9, so the
            // update procedure can find the stored row by 7 and write 9.
            updateCommand.Parameters.Add(base.DataObjectFactory.CreateCommandParameter(
                            "@IDOriginal"
                            , "ID"
                            , System.Data.OleDb.OleDbType.Integer
                            , System.Data.DataRowVersion.Original));
            updateCommand.Parameters.Add(base.DataObjectFactory.CreateCommandParameter(
                            "@ID"
                            , "ID"
                            , System.Data.OleDb.OleDbType.Integer));
            updateCommand.Parameters.Add(base.DataObjectFactory.CreateCommandParameter(
                            "@Name"
                            , "Name"
                            , System.Data.OleDb.OleDbType.VarWChar
                            , 255));
            updateCommand.Parameters.Add(base.DataObjectFactory.CreateCommandParameter(
                            "@Owner"
                            , "Owner"
                            , System.Data.OleDb.OleDbType.VarWChar
                            , 255));
            updateCommand.Parameters.Add(base.DataObjectFactory.CreateCommandParameter(
                            "@CreateDate"
                            , "CreateDate"
                            , System.Data.OleDb.OleDbType.DBTimeStamp));
            updateCommand.Parameters.Add(base.DataObjectFactory.CreateCommandParameter(
                            "@Encrypted"
                            , "Encrypted"
                            , System.Data.OleDb.OleDbType.Boolean));
            updateCommand.Parameters.Add(base.DataObjectFactory.CreateCommandParameter(
                            "@IsDeterministic"
                            , "IsDeterministic"
                            , System.Data.OleDb.OleDbType.Boolean));
            updateCommand.Parameters.Add(base.DataObjectFactory.CreateCommandParameter(
                            "@IsSchemaBound"
                            , "IsSchemaBound"
                            , System.Data.OleDb.OleDbType.Boolean));
            updateCommand.Parameters.Add(base.DataObjectFactory.CreateCommandParameter(
                            "@Type"
                            , "Type"
                            , System.Data.OleDb.OleDbType.VarWChar
                            , 255));
            updateCommand.Parameters.Add(base.DataObjectFactory.CreateCommandParameter(
                            "@SQLScript"
                            , "SQLScript"
                            , System.Data.OleDb.OleDbType.VarWChar));
            // End custom code section (do not remove this comment)
        }
        
        /// <summary>
        /// Adds only the ID column after the base parameters, so the delete procedure receives just
        /// the key of the row being removed.
        /// </summary>
        protected override void AddDeleteCommandParameters(System.Data.IDbCommand deleteCommand) {
            // Start custom code section (do not remove this comment)
            base.AddDeleteCommandParameters(deleteCommand);
            deleteCommand.Parameters.Add(base.DataObjectFactory.CreateCommandParameter(
                            "@ID"
                            , "ID"
                            , System.Data.OleDb.OleDbType.Integer));

            // End custom code section (do not remove this comment)
        }

        /// <summary>
        /// Saves the DataSet's pending rows and returns the base count plus the adapter's count.
        /// Example: base.Update returning 1 and the adapter writing 4 rows gives 5.
        /// </summary>
        public override int Update(System.Data.DataSet dataSetUpdate) {
            // Start custom code section (do not remove this comment)
            int rowsUpdated = base.Update(dataSetUpdate);

            // A null insert command is the sign that none of the three commands exist yet, since
            // this class assigns all three together in this branch.
            if (this.AdapterCommands.InsertCommand == null) {
                // Opened here and closed only in the finally block after the adapter's Update.
                this.DbConnection.Open();
    
                System.Data.IDbCommand insertCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, System.Data.CommandType.StoredProcedure);
                insertCommand.CommandText = this.InsertCommandName;
                // FirstReturnedRecord copies the first row the procedure returns back into the
                // DataRow, so values set by the database, such as whatever ID it keeps, show up in
                // the DataSet.
                insertCommand.UpdatedRowSource = System.Data.UpdateRowSource.FirstReturnedRecord;
                this.AddInsertCommandParameters(insertCommand);
                this.AdapterCommands.InsertCommand = insertCommand;
    
                System.Data.IDbCommand updateCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, System.Data.CommandType.StoredProcedure);
                updateCommand.CommandText = this.UpdateCommandName;
                updateCommand.UpdatedRowSource = System.Data.UpdateRowSource.FirstReturnedRecord;
                this.AddUpdateCommandParameters(updateCommand);
                this.AdapterCommands.UpdateCommand = updateCommand;
    
                System.Data.IDbCommand deleteCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, System.Data.CommandType.StoredProcedure);
                deleteCommand.CommandText = this.DeleteCommandName;
                // The delete command sets no UpdatedRowSource and carries only the ID parameter
                // from the delete override.
                this.AddDeleteCommandParameters(deleteCommand);
                this.AdapterCommands.DeleteCommand = deleteCommand;
            }
            else {
                // The cached commands are reused here, but each is repointed at the current
                // connection and transaction, which may differ from the ones in place when the
                // commands were built.
                this.DbConnection.Open();
                this.AdapterCommands.InsertCommand.Connection = (System.Data.IDbConnection)this.DbConnection.Connection;
                this.AdapterCommands.InsertCommand.Transaction = (System.Data.IDbTransaction)this.DbConnection.Transaction;
                this.AdapterCommands.UpdateCommand.Connection = (System.Data.IDbConnection)this.DbConnection.Connection;
                this.AdapterCommands.UpdateCommand.Transaction = (System.Data.IDbTransaction)this.DbConnection.Transaction;
                this.AdapterCommands.DeleteCommand.Connection = (System.Data.IDbConnection)this.DbConnection.Connection;
                this.AdapterCommands.DeleteCommand.Transaction = (System.Data.IDbTransaction)this.DbConnection.Transaction;
            }
    
            // Closing in finally releases the connection even when the adapter throws partway
            // through the rows.
            try {
                return rowsUpdated + this.Adapter.Update(dataSetUpdate);
            }
            finally {
                this.DbConnection.Close();
            }
            // End custom code section (do not remove this comment)
        }

        /// <summary>
        /// Adds the base Fill count to the rows loaded by the select-all procedure, using a command
        /// built anew on each call.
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
        /// Returns only the count from LoadFromCommand and does not call the base FillByQuery.
        /// </summary>
        public override int FillByQuery(System.Data.DataSet dataSetFill, global::RAD.AppFramework.QueryObjects.Query queryDefinition) {
            // Start custom code section (do not remove this comment)
            if ((queryDefinition == null))
            {
                throw new System.ArgumentNullException("queryDefinition");
            }
            // A text command, not a stored procedure; BuildCommand below fills it from the query
            // definition.
            System.Data.IDbCommand cmd = this.DataObjectFactory.CreateCommand(this.DbConnection, System.Data.CommandType.Text);
            // An empty table name is replaced with this adapter's table name on the caller's Query
            // object, so the caller sees the new name afterwards.
            if ((queryDefinition.TableName.Length == 0))
            {
                queryDefinition.TableName = "gp_schemaUserDefinedFunctions_SelectAll";
            }
            queryDefinition.BuildCommand(cmd);
            return this.LoadFromCommand(dataSetFill, cmd);
            // End custom code section (do not remove this comment)
        }
        
        /// <summary>
        /// Loads the rows that the select-by-ID procedure returns for one ID and returns their
        /// count. Unlike Fill, it calls no base method first, so the count is LoadFromCommand's
        /// alone. A new command is built on every call.
        /// </summary>
        public int FillByID(System.Data.DataSet dataSetFill, int ID) {
            // Start custom code section (do not remove this comment)
            System.Data.IDbCommand fillByIDCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, System.Data.CommandType.StoredProcedure);
            fillByIDCommand.CommandText = this.SelectByIDCommandName;
            // This overload takes the value itself rather than a source column, since no DataRow
            // is involved. The ID argument is bound as an Integer under the name @ID.
            fillByIDCommand.Parameters.Add(base.DataObjectFactory.CreateCommandParameter("@ID", System.Data.OleDb.OleDbType.Integer, ID));
            return this.LoadFromCommand(dataSetFill, fillByIDCommand);
            // End custom code section (do not remove this comment)
        }

    }
}

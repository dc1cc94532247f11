/*
 * Reads and writes the QrySchemaColumnPossibleKey table through stored procedures, using a data
 * adapter whose default result set is mapped to the DataTable of the same name. The constructor
 * sets the procedure names and the mapping. Update builds the insert, update and delete commands
 * on its first run, and on later runs only rebinds them to the current connection and transaction.
 * Fill runs the select-all procedure and FillByQuery turns a Query object into a text command.
 * Both loads go through LoadFromCommand, and Update holds DbConnection open while it writes.
 */
using System;
using System.Data;
using System.Data.OleDb;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
    public abstract class QrySchemaColumnPossibleKeyDataAdapterBase : DataAccessObject
    {
        /// <summary>
        /// Chains to the parameterless constructor first, so the procedure names and the table
        /// mapping are in place before the given connection and transaction are applied.
        /// </summary>
        protected QrySchemaColumnPossibleKeyDataAdapterBase(DatabaseConnection dbconnection) : this()
        {
            UseConnectionAndTransaction(dbconnection);
        }
        protected string SelectByCommandName = "gp_QrySchemaColumnPossibleKey_SelectBy";

        #region Constructors
        public QrySchemaColumnPossibleKeyDataAdapterBase()
        {
            InsertCommandName = "gp_QrySchemaColumnPossibleKey_Insert";
            UpdateCommandName = "gp_QrySchemaColumnPossibleKey_Update";
            DeleteCommandName = "gp_QrySchemaColumnPossibleKey_Delete";
            SelectAllCommandName = "gp_QrySchemaColumnPossibleKey_SelectAll";
            // Maps the adapter's default source name "Table" to the DataTable
            // QrySchemaColumnPossibleKey, so result sets and updates use that table in the
            // DataSet.
            Adapter.TableMappings.Add("Table", "QrySchemaColumnPossibleKey");
        }
        #endregion

        #region CreateDataObjectFactory

        /// <summary>
        /// Supplies the factory made by CommonFactory; every command and parameter in this class is
        /// created through DataObjectFactory.
        /// </summary>
        protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
        {
            return CommonFactory.CreateDataObjectFactory();
        }
        #endregion

        #region AddInsertCommandParameters 

        protected override void AddInsertCommandParameters(IDbCommand insertCommand)
        {
            base.AddInsertCommandParameters(insertCommand);
            // Base parameters come first, then one per column: five VarWChar values of size 255
            // and the Boolean Key. The update list below is identical, so a column change must be
            // made in both places.
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReferencedTableColumnDatatype", "ReferencedTableColumnDatatype", OleDbType.VarWChar, 255));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ColumnName", "ColumnName", OleDbType.VarWChar, 255));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Key", "Key", OleDbType.Boolean));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectOwner", "ObjectOwner", OleDbType.VarWChar, 255));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TableName", "TableName", OleDbType.VarWChar, 255));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Datatype", "Datatype", OleDbType.VarWChar, 255));
        }
        #endregion

        #region AddUpdateCommandParameters 

        protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
        {
            base.AddUpdateCommandParameters(updateCommand);
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReferencedTableColumnDatatype", "ReferencedTableColumnDatatype", OleDbType.VarWChar, 255));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ColumnName", "ColumnName", OleDbType.VarWChar, 255));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Key", "Key", OleDbType.Boolean));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectOwner", "ObjectOwner", OleDbType.VarWChar, 255));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TableName", "TableName", OleDbType.VarWChar, 255));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Datatype", "Datatype", OleDbType.VarWChar, 255));
        }
        #endregion

        #region AddDeleteCommandParameters

        protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
        {
            // Only the base class's parameters are added; no column parameters are added for
            // deletes.
            base.AddDeleteCommandParameters(deleteCommand);
        }
        #endregion

        #region Update

        public override int Update(DataSet dataSetUpdate)
        {
            // The total starts with the base class's Update count, before any adapter command is
            // built or used; for example, 0 from the base plus 4 rows written by Adapter.Update
            // returns 4.
            int rowsAffected = 0;
            //Call To Base Class
            rowsAffected += base.Update(dataSetUpdate);

            // Reset Command Objects Using Typed StoredProcedures
            if ((AdapterCommands.InsertCommand == null))
            {
                // The three commands are created together in this branch, so a null InsertCommand
                // means none exist yet and a non-null one means all three do.
                DbConnection.Open();

                // InsertCommand
                IDbCommand insertCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
                insertCommand.CommandText = InsertCommandName;
                // The values of the first row the procedure returns are copied back into the
                // DataRow; the update command does the same, the delete command does not.
                insertCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
                AddInsertCommandParameters(insertCommand);
                AdapterCommands.InsertCommand = insertCommand;

                // UpdateCommand
                IDbCommand updateCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
                updateCommand.CommandText = UpdateCommandName;
                updateCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
                AddUpdateCommandParameters(updateCommand);
                AdapterCommands.UpdateCommand = updateCommand;

                // DeleteCommand
                IDbCommand deleteCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
                deleteCommand.CommandText = DeleteCommandName;
                AddDeleteCommandParameters(deleteCommand);
                AdapterCommands.DeleteCommand = deleteCommand;
            }
            else
            {
                // Later calls reuse the cached commands, but DbConnection's connection and
                // transaction may have changed since they were built, so both are copied onto each
                // command.
                DbConnection.Open();
                AdapterCommands.InsertCommand.Connection = DbConnection.Connection;
                AdapterCommands.InsertCommand.Transaction = DbConnection.Transaction;
                AdapterCommands.UpdateCommand.Connection = DbConnection.Connection;
                AdapterCommands.UpdateCommand.Transaction = DbConnection.Transaction;
                AdapterCommands.DeleteCommand.Connection = DbConnection.Connection;
                AdapterCommands.DeleteCommand.Transaction = DbConnection.Transaction;
            }

            // Close is in finally, so the connection is released even when Adapter.Update throws;
            // the count is returned only on success.
            try
            {
                //Update Data Adapter With CommandObjects
                rowsAffected += Adapter.Update(dataSetUpdate);
                return rowsAffected;
            }
            finally
            {
                DbConnection.Close();
            }
        }
        #endregion

        #region Fill

        public override int Fill(DataSet dataSetFill)
        {
            int rowsAffected = 0;
            // Adds the rows loaded by the select-all procedure to the base class's count.
            rowsAffected = base.Fill(dataSetFill);

            IDbCommand sqlCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
            sqlCommand.CommandText = SelectAllCommandName;

            return rowsAffected + LoadFromCommand(dataSetFill, sqlCommand);
        }
        #endregion

        #region FillByQuery

        public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
        {
            // A null query is rejected before any command is built.
            if (queryDefinition == null)
            {
                throw new ArgumentNullException("queryDefinition");
            }
            IDbCommand sqlCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.Text);
            if (queryDefinition.TableName.Length == 0)
            {
                // An empty TableName is replaced in the caller's own Query object, so that object
                // keeps this table name after the call returns.
                queryDefinition.TableName = "QrySchemaColumnPossibleKey";
            }
            // BuildCommand fills the text command from the query definition, and it then loads
            // through the same LoadFromCommand path as Fill.
            queryDefinition.BuildCommand(sqlCommand);
            return LoadFromCommand(dataSetFill, sqlCommand);
        }
        #endregion
    }
}

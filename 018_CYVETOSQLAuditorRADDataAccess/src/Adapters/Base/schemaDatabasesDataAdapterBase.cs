/*
 * Persists rows of schemaDatabases, keyed by the pair of DatabaseServer and DatabaseName, through
 * gp_schemaDatabases_* stored procedures, with the default result set mapped to the
 * schemaDatabases DataTable. Update builds the insert, update and delete commands once and then
 * only rebinds them to DbConnection's current connection and transaction. The update command sends
 * both the original and the current key values, so a row whose server or name was edited can still
 * be matched. Reads come from the select-all procedure, from a Query aimed by default at
 * viewschemaDatabases, or from a lookup procedure that takes a server and database name.
 */
using System;
using System.Data;
using System.Data.OleDb;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
    public abstract class schemaDatabasesDataAdapterBase : DataAccessObject
    {
        /// <summary>
        /// Runs this() first so the procedure names and mapping are set, then applies the given
        /// connection and transaction.
        /// </summary>
        protected schemaDatabasesDataAdapterBase(DatabaseConnection dbconnection) : this()
        {
            UseConnectionAndTransaction(dbconnection);
        }
        /// <summary>
        /// Procedure name used only by FillByDatabaseServerAndDatabaseName.
        /// </summary>
        protected string SelectByDatabaseServerAndDatabaseNameCommandName = "gp_schemaDatabases_SelectByDatabaseServerAndDatabaseName";

        #region Constructors
        public schemaDatabasesDataAdapterBase()
        {
            InsertCommandName = "gp_schemaDatabases_Insert";
            UpdateCommandName = "gp_schemaDatabases_Update";
            DeleteCommandName = "gp_schemaDatabases_Delete";
            SelectAllCommandName = "gp_schemaDatabases_SelectAll";
            // The adapter's default source name "Table" maps to the schemaDatabases DataTable for
            // both loading and writing.
            Adapter.TableMappings.Add("Table", "schemaDatabases");
        }
        #endregion

        #region CreateDataObjectFactory

        protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
        {
            // The CommonFactory factory creates every command and parameter below.
            return CommonFactory.CreateDataObjectFactory();
        }
        #endregion

        #region AddInsertCommandParameters 

        protected override void AddInsertCommandParameters(IDbCommand insertCommand)
        {
            base.AddInsertCommandParameters(insertCommand);
            // Eight column parameters follow the base ones: four VarWChar of size 255, the Boolean
            // DatabaseCurrent, the Integer TimesProcessed and SecondsAverage, and
            // LastProcessedDate as DBTimeStamp.
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DatabaseServer", "DatabaseServer", OleDbType.VarWChar, 255));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DatabaseName", "DatabaseName", OleDbType.VarWChar, 255));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DatabaseCurrent", "DatabaseCurrent", OleDbType.Boolean));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Version", "Version", OleDbType.VarWChar, 255));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Collation", "Collation", OleDbType.VarWChar, 255));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TimesProcessed", "TimesProcessed", OleDbType.Integer));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@SecondsAverage", "SecondsAverage", OleDbType.Integer));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@LastProcessedDate", "LastProcessedDate", OleDbType.DBTimeStamp));
        }
        #endregion

        #region AddUpdateCommandParameters 

        protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
        {
            base.AddUpdateCommandParameters(updateCommand);
            // Each key column is sent twice, once from DataRowVersion.Original and once from the
            // current value; for example, a row whose server changed from "A" to "B" sends "A" as
            // @DatabaseServerOriginal and "B" as @DatabaseServer.
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DatabaseServerOriginal", "DatabaseServer", OleDbType.VarWChar, 255, DataRowVersion.Original));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DatabaseServer", "DatabaseServer", OleDbType.VarWChar, 255));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DatabaseNameOriginal", "DatabaseName", OleDbType.VarWChar, 255, DataRowVersion.Original));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DatabaseName", "DatabaseName", OleDbType.VarWChar, 255));
            // The non-key columns match the insert list in name, type and size.
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DatabaseCurrent", "DatabaseCurrent", OleDbType.Boolean));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Version", "Version", OleDbType.VarWChar, 255));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Collation", "Collation", OleDbType.VarWChar, 255));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TimesProcessed", "TimesProcessed", OleDbType.Integer));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@SecondsAverage", "SecondsAverage", OleDbType.Integer));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@LastProcessedDate", "LastProcessedDate", OleDbType.DBTimeStamp));
        }
        #endregion

        #region AddDeleteCommandParameters

        protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
        {
            base.AddDeleteCommandParameters(deleteCommand);
            // The delete procedure receives only the two key columns.
            deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DatabaseServer", "DatabaseServer", OleDbType.VarWChar, 255));
            deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DatabaseName", "DatabaseName", OleDbType.VarWChar, 255));
        }
        #endregion

        #region Update

        public override int Update(DataSet dataSetUpdate)
        {
            // The base class's Update count is added to the total before the adapter commands are
            // built or rebound.
            int rowsAffected = 0;
            //Call To Base Class
            rowsAffected += base.Update(dataSetUpdate);

            // Reset Command Objects Using Typed StoredProcedures
            if ((AdapterCommands.InsertCommand == null))
            {
                // All three commands are created in this branch, so a non-null InsertCommand means
                // the update and delete commands exist as well.
                DbConnection.Open();

                // InsertCommand
                IDbCommand insertCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
                insertCommand.CommandText = InsertCommandName;
                // The first record each write procedure returns is copied back into the row, for
                // inserts and updates only.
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
                // Cached commands receive DbConnection's present connection and transaction, which
                // may differ from those in place when the commands were built.
                DbConnection.Open();
                AdapterCommands.InsertCommand.Connection = DbConnection.Connection;
                AdapterCommands.InsertCommand.Transaction = DbConnection.Transaction;
                AdapterCommands.UpdateCommand.Connection = DbConnection.Connection;
                AdapterCommands.UpdateCommand.Transaction = DbConnection.Transaction;
                AdapterCommands.DeleteCommand.Connection = DbConnection.Connection;
                AdapterCommands.DeleteCommand.Transaction = DbConnection.Transaction;
            }

            // Closing in finally releases the connection even when Adapter.Update throws.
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
            // Adds the rows loaded by the select-all procedure to the base class's Fill count.
            rowsAffected = base.Fill(dataSetFill);

            IDbCommand sqlCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
            sqlCommand.CommandText = SelectAllCommandName;

            return rowsAffected + LoadFromCommand(dataSetFill, sqlCommand);
        }
        #endregion

        #region FillByQuery

        public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
        {
            // A null query definition is rejected before any command is created.
            if (queryDefinition == null)
            {
                throw new ArgumentNullException("queryDefinition");
            }
            IDbCommand sqlCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.Text);
            if (queryDefinition.TableName.Length == 0)
            {
                // With no TableName given, the query reads from viewschemaDatabases rather than
                // from schemaDatabases, and that name stays on the caller's Query object.
                queryDefinition.TableName = "viewschemaDatabases";
            }
            queryDefinition.BuildCommand(sqlCommand);
            return LoadFromCommand(dataSetFill, sqlCommand);
        }
        #endregion

        #region Fill by FillByDatabaseServerAndDatabaseName

        /// <summary>
        /// Unlike Fill, this does not call the base class's Fill; it returns only the count that
        /// LoadFromCommand reports for the lookup procedure.
        /// </summary>
        public int FillByDatabaseServerAndDatabaseName(DataSet dataSetFill, string DatabaseServer, string DatabaseName)
        {
            IDbCommand sqlCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
            sqlCommand.CommandText = SelectByDatabaseServerAndDatabaseNameCommandName;
            // These two parameters carry the method's arguments as fixed values instead of being
            // tied to row columns.
            sqlCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DatabaseServer", OleDbType.VarWChar, 255, DatabaseServer));
            sqlCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DatabaseName", OleDbType.VarWChar, 255, DatabaseName));
            return LoadFromCommand(dataSetFill, sqlCommand);
        }
        #endregion
    }
}

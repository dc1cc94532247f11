using System;
using System.Data;
using System.Data.OleDb;
using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
    /// <summary>
    /// Represents the base data access object to do real database access for the viewschemaKeys table.
    /// </summary>
    public abstract class viewschemaKeysDataAdapterBase: DataAccessObject
    {
        #region Constructors

        /// <summary>
        /// Initializes a new instance of the viewschemaKeysDataAdapterBase class.
        /// </summary>
        /// <param name="dbconnection">An Open database connection to use for the data adapter.</param>
        protected viewschemaKeysDataAdapterBase(DatabaseConnection dbconnection) : this()
        {
            // Runs after the parameterless constructor through this(), so the command names and
            // table mapping are already set when the connection is attached.
            this.UseConnectionAndTransaction(dbconnection);
        }

        #endregion

        #region Properties

        /// <summary>
        /// Holds the name of the SelectByObjectOwnerAndObjectNameAndNameAndKeyColumnAndReferencedTableOwnerAndReferencedTableNameAndReferencedColumnAndOrder database command to execute against the database.
        /// </summary>
        protected string SelectByObjectOwnerAndObjectNameAndNameAndKeyColumnAndReferencedTableOwnerAndReferencedTableNameAndReferencedColumnAndOrderCommandName = "gp_viewschemaKeys_SelectByObjectOwnerAndObjectNameAndNameAndKeyColumnAndReferencedTableOwnerAndReferencedTableNameAndReferencedColumnAndOrder";

        #endregion

        #region Constructors

        /// <summary>
        /// Initializes a new instance of the viewschemaKeysDataAdapterBase class.
        /// </summary>
        public viewschemaKeysDataAdapterBase() 
        {
            // The names below are stored procedure names run on the server, so each must match an
            // existing procedure exactly.
            this.InsertCommandName = "gp_viewschemaKeys_Insert";
            this.UpdateCommandName = "gp_viewschemaKeys_Update";
            this.DeleteCommandName = "gp_viewschemaKeys_Delete";
            this.SelectAllCommandName = "gp_viewschemaKeys_SelectAll";
            // Maps the adapter's default source table "Table" to "viewschemaKeys", so Update reads
            // rows from, and fills write rows to, the DataSet table of that name.
            this.Adapter.TableMappings.Add("Table", "viewschemaKeys");
        }

        #endregion

        #region Functions

        /// <summary>
        /// Call this method to create DataObject.
        /// </summary>
        protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
        {
			return CommonFactory.CreateDataObjectFactory();
        }

        /// <summary>
        /// Call AddInsertCommandParameters method to add insert command parameters.
        /// </summary>
        /// <param name="insertCommand">An System.Data.IDbCommand that is the insert command to add parameters to.</param>
        protected override void AddInsertCommandParameters(IDbCommand insertCommand)
        {
            // OLE DB binds stored procedure parameters by position, not by name, so the order of
            // these Add calls must match the parameter order of gp_viewschemaKeys_Insert.
            base.AddInsertCommandParameters(insertCommand);
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectOwner", "ObjectOwner", OleDbType.VarWChar, 255));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectName", "ObjectName", OleDbType.VarWChar, 255));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 255));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@KeyColumn", "KeyColumn", OleDbType.VarWChar, 255));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReferencedTableOwner", "ReferencedTableOwner", OleDbType.VarWChar, 255));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReferencedTableName", "ReferencedTableName", OleDbType.VarWChar, 255));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReferencedColumn", "ReferencedColumn", OleDbType.VarWChar, 255));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReferencedKey", "ReferencedKey", OleDbType.VarWChar, 255));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Order", "Order", OleDbType.Integer));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@FillFactor", "FillFactor", OleDbType.Integer));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Checked", "Checked", OleDbType.Boolean));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Clustered", "Clustered", OleDbType.Boolean));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ExcludeReplication", "ExcludeReplication", OleDbType.Boolean));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@IsUpdateCascade", "IsUpdateCascade", OleDbType.Boolean));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@IsDeleteCascade", "IsDeleteCascade", OleDbType.Boolean));
			// @ID is added last, so it is also the last positional argument the insert procedure
			// receives.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ID", "ID", OleDbType.Integer));
		}
		
        /// <summary>
        /// Call AddUpdateCommandParameters method to add update command parameters.
        /// </summary>
        /// <param name="updateCommand">An System.Data.IDbCommand that is the update command to add parameters to.</param>
		protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
        {
            // The key columns come in pairs: the Original version holds the value loaded from the
            // database, so the procedure can find the row even when the key itself was edited.
            // Example: renaming Name from "PK_A" to "PK_B" sends @NameOriginal "PK_A" and @Name
            // "PK_B".
            base.AddUpdateCommandParameters(updateCommand);
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectOwnerOriginal", "ObjectOwner", OleDbType.VarWChar, 255, DataRowVersion.Original));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectOwner", "ObjectOwner", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectNameOriginal", "ObjectName", OleDbType.VarWChar, 255, DataRowVersion.Original));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectName", "ObjectName", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@NameOriginal", "Name", OleDbType.VarWChar, 255, DataRowVersion.Original));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@KeyColumnOriginal", "KeyColumn", OleDbType.VarWChar, 255, DataRowVersion.Original));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@KeyColumn", "KeyColumn", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReferencedTableOwnerOriginal", "ReferencedTableOwner", OleDbType.VarWChar, 255, DataRowVersion.Original));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReferencedTableOwner", "ReferencedTableOwner", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReferencedTableNameOriginal", "ReferencedTableName", OleDbType.VarWChar, 255, DataRowVersion.Original));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReferencedTableName", "ReferencedTableName", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReferencedColumnOriginal", "ReferencedColumn", OleDbType.VarWChar, 255, DataRowVersion.Original));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReferencedColumn", "ReferencedColumn", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@OrderOriginal", "Order", OleDbType.Integer, DataRowVersion.Original));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Order", "Order", OleDbType.Integer));
			// From here on, the non-key columns send only their current value, as the procedure
			// locates the row by the original key columns alone.
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReferencedKey", "ReferencedKey", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@FillFactor", "FillFactor", OleDbType.Integer));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Checked", "Checked", OleDbType.Boolean));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Clustered", "Clustered", OleDbType.Boolean));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ExcludeReplication", "ExcludeReplication", OleDbType.Boolean));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@IsUpdateCascade", "IsUpdateCascade", OleDbType.Boolean));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@IsDeleteCascade", "IsDeleteCascade", OleDbType.Boolean));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ID", "ID", OleDbType.Integer));
		}
		
        /// <summary>
        /// Call AddDeleteCommandParameters method to add delete command parameters.
        /// </summary>
        /// <param name="deleteCommand">An System.Data.IDbCommand that is the delete command to add parameters to.</param>
		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
        {
            // Delete identifies the row by the eight key columns only, with the same positional
            // order as the procedure.
            base.AddDeleteCommandParameters(deleteCommand);
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectOwner", "ObjectOwner", OleDbType.VarWChar, 255));
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectName", "ObjectName", OleDbType.VarWChar, 255));
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 255));
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@KeyColumn", "KeyColumn", OleDbType.VarWChar, 255));
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReferencedTableOwner", "ReferencedTableOwner", OleDbType.VarWChar, 255));
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReferencedTableName", "ReferencedTableName", OleDbType.VarWChar, 255));
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReferencedColumn", "ReferencedColumn", OleDbType.VarWChar, 255));
			// A deleted DataRow exposes only its original values, so these parameters read the
			// values the row had before deletion.
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Order", "Order", OleDbType.Integer));
		}

        /// <summary>
        /// Updates the database with the data in the specified dataset.
        /// </summary>
        /// <param name="dataSetUpdate">The DataSet to use to update the database. The default table name is viewschemaKeys.</param>
        /// <returns>The System.Int32 number of rows successfully updated from the System.Data.DataSet.</returns>
        public override int Update(DataSet dataSetUpdate)
        {
			// Rows handled by the base class are counted first and added to the adapter's own
			// count in the return value.
			int rtnVal = base.Update(dataSetUpdate);

			// The commands are built only on the first call, so this shared instance reuses them
			// on every later Update.
			if (AdapterCommands.InsertCommand == null)
			{
				// The connection is opened before the commands are created so that they bind to
				// the live connection.
				DbConnection.Open();

                //insert command
				IDbCommand insertCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
                insertCommand.CommandText = InsertCommandName;
                // The first row returned by the procedure is copied back into the DataRow, so
                // values set by the server, such as ID, appear in the DataSet after the insert.
                insertCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddInsertCommandParameters(insertCommand);
				AdapterCommands.InsertCommand = insertCommand;

                 //update command
				IDbCommand updateCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
                updateCommand.CommandText = UpdateCommandName;
                updateCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddUpdateCommandParameters(updateCommand);
				AdapterCommands.UpdateCommand = updateCommand;

				//delete command
				IDbCommand deleteCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
                deleteCommand.CommandText = DeleteCommandName;
				// No UpdatedRowSource is set here, so the delete command keeps the ADO.NET
				// default.
				AddDeleteCommandParameters(deleteCommand);
				AdapterCommands.DeleteCommand = deleteCommand;
			}
			else
			{
				// The cached commands still hold the connection and transaction from an earlier
				// call, so they are rebound here; otherwise they could run outside the current
				// transaction or on a closed connection.
				DbConnection.Open();

				AdapterCommands.InsertCommand.Connection = (IDbConnection) DbConnection.Connection;
				AdapterCommands.InsertCommand.Transaction = (IDbTransaction)DbConnection.Transaction;

				AdapterCommands.UpdateCommand.Connection = (IDbConnection) DbConnection.Connection;
				AdapterCommands.UpdateCommand.Transaction = (IDbTransaction)DbConnection.Transaction;

				AdapterCommands.DeleteCommand.Connection = (IDbConnection) DbConnection.Connection;
				AdapterCommands.DeleteCommand.Transaction = (IDbTransaction) DbConnection.Transaction;
			}

			// Rows are sent according to their RowState: Added rows go to insert, Modified to
			// update and Deleted to delete, and Unchanged rows are skipped.
			try
			{
                return rtnVal + Adapter.Update(dataSetUpdate);
			}
			finally
			{
				// Runs even when Adapter.Update throws, for example when a command affects no
				// rows, so the connection opened above is always closed.
				DbConnection.Close();
			}
		}

        /// <summary>
        /// Fills the specified dataset object with data from the database.
        /// </summary>
        /// <param name="dataSetFill">A System.Data.DataSet that you want to fill with the data. Do not include schema in the dataset.</param>
        /// <returns>A number of rows for viewschemaKeys that gets filled with data.</returns>
        public override int Fill(DataSet dataSetFill)
        {
			// Rows loaded by the base class come first; the SelectAll rows are added on top of
			// them, and the return value is the sum of both counts.
			int returnValue = base.Fill(dataSetFill);

			IDbCommand cmd = DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
			cmd.CommandText = SelectAllCommandName;
            return returnValue + this.LoadFromCommand(dataSetFill,cmd);
        }

        /// <summary>
        /// Fills a dataset with viewschemaKeys.
        /// </summary>
        /// <param name="dataSetFill">A System.Data.DataSet that you want to fill with the data. Do not include schema in the dataset.</param>
        /// <param name="queryDefinition">A QueryDefinition to fill the dataset with.</param>
        /// <returns>A integer value for the number of rows that get filled.</returns>
        public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
        {
			// Rejected up front because its TableName and BuildCommand are used below.
			if (queryDefinition == null)
			{
				throw new ArgumentNullException("queryDefinition");
			}

			// A text command is used here instead of a stored procedure, as the query object
			// writes the SQL itself.
			IDbCommand cmd = DataObjectFactory.CreateCommand(this.DbConnection, CommandType.Text);

            // An empty TableName defaults to viewschemaKeys; a name set by the caller is kept. The
            // query object is changed in place, so the caller sees the default afterwards.
            if (queryDefinition.TableName.Length == 0)
            {
                queryDefinition.TableName = "viewschemaKeys";
            }

			queryDefinition.BuildCommand(cmd);

			return this.LoadFromCommand(dataSetFill, cmd);
        }

        /// <summary>
        /// Fills the specified dataset object with data from the database.
        /// </summary>
        /// <param name="dataSetFill">A System.Data.DataSet that you want to fill with the data. Do not include schema in the dataset.</param>
        /// <param name="ObjectOwner">A System.String value representing ObjectOwner</param>
        /// <param name="ObjectName">A System.String value representing ObjectName</param>
        /// <param name="Name">A System.String value representing Name</param>
        /// <param name="KeyColumn">A System.String value representing KeyColumn</param>
        /// <param name="ReferencedTableOwner">A System.String value representing ReferencedTableOwner</param>
        /// <param name="ReferencedTableName">A System.String value representing ReferencedTableName</param>
        /// <param name="ReferencedColumn">A System.String value representing ReferencedColumn</param>
        /// <param name="Order">A System.Int32 value representing Order</param>
        /// <returns>A number of rows for viewschemaKeys that gets filled with data.</returns>
		public int FillByObjectOwnerAndObjectNameAndNameAndKeyColumnAndReferencedTableOwnerAndReferencedTableNameAndReferencedColumnAndOrder(DataSet dataSetFill, string ObjectOwner, string ObjectName, string Name, string KeyColumn, string ReferencedTableOwner, string ReferencedTableName, string ReferencedColumn, int Order)
        {
			// This fill uses all eight key columns, so it normally returns at most the row with
			// that exact key.
			IDbCommand cmd = DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
			cmd.CommandText = SelectByObjectOwnerAndObjectNameAndNameAndKeyColumnAndReferencedTableOwnerAndReferencedTableNameAndReferencedColumnAndOrderCommandName;
			// Here the values come from the arguments, not from a source column, and they are
			// bound by position in the same order as in the procedure.
			cmd.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectOwner", OleDbType.VarWChar, 255, ObjectOwner));
			cmd.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectName", OleDbType.VarWChar, 255, ObjectName));
			cmd.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", OleDbType.VarWChar, 255, Name));
			cmd.Parameters.Add(DataObjectFactory.CreateCommandParameter("@KeyColumn", OleDbType.VarWChar, 255, KeyColumn));
			cmd.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReferencedTableOwner", OleDbType.VarWChar, 255, ReferencedTableOwner));
			cmd.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReferencedTableName", OleDbType.VarWChar, 255, ReferencedTableName));
			cmd.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReferencedColumn", OleDbType.VarWChar, 255, ReferencedColumn));
			// Order is passed as an int and cannot be null.
			cmd.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Order", OleDbType.Integer, Order));

            return this.LoadFromCommand(dataSetFill, cmd);
        }

        #endregion
    }
}

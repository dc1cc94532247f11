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
    /// Represents the base data access object to do real database access for the schemaRules table.
    /// </summary>
    public abstract class schemaRulesDataAdapterBase: DataAccessObject
    {
        #region Constructors

        /// <summary>
        /// Initializes a new instance of the schemaRulesDataAdapterBase class.
        /// </summary>
        /// <param name="dbconnection">An Open database connection to use for the data adapter.</param>
        protected schemaRulesDataAdapterBase(DatabaseConnection dbconnection) : this()
        {
            // Runs after the parameterless constructor through this(), so the command names and
            // table mapping are already set.
            this.UseConnectionAndTransaction(dbconnection);
        }

        #endregion

        #region Properties

        /// <summary>
        /// Holds the name of the SelectByNameAndOwner database command to execute against the database.
        /// </summary>
        protected string SelectByNameAndOwnerCommandName = "gp_schemaRules_SelectByNameAndOwner";

        #endregion

        #region Constructors

        /// <summary>
        /// Initializes a new instance of the schemaRulesDataAdapterBase class.
        /// </summary>
        public schemaRulesDataAdapterBase() 
        {
            // The names below are stored procedure names run on the server, so each must match an
            // existing procedure exactly.
            this.InsertCommandName = "gp_schemaRules_Insert";
            this.UpdateCommandName = "gp_schemaRules_Update";
            this.DeleteCommandName = "gp_schemaRules_Delete";
            this.SelectAllCommandName = "gp_schemaRules_SelectAll";
            // Update reads rows from, and fills write rows to, the DataSet table named
            // "schemaRules".
            this.Adapter.TableMappings.Add("Table", "schemaRules");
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
            // OLE DB binds stored procedure parameters by position, so this order must match
            // gp_schemaRules_Insert.
            base.AddInsertCommandParameters(insertCommand);
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 255));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Owner", "Owner", OleDbType.VarWChar, 255));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@CreateDate", "CreateDate", OleDbType.DBTimeStamp));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Text", "Text", OleDbType.VarWChar, 255));
            // SQLScript is added without a size, unlike the 255-character text columns before it.
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@SQLScript", "SQLScript", OleDbType.VarWChar));
		}
		
        /// <summary>
        /// Call AddUpdateCommandParameters method to add update command parameters.
        /// </summary>
        /// <param name="updateCommand">An System.Data.IDbCommand that is the update command to add parameters to.</param>
		protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
        {
            // Name and Owner form the key. Their Original values let the procedure find the row
            // even after a rename.
            base.AddUpdateCommandParameters(updateCommand);
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@NameOriginal", "Name", OleDbType.VarWChar, 255, DataRowVersion.Original));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@OwnerOriginal", "Owner", OleDbType.VarWChar, 255, DataRowVersion.Original));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Owner", "Owner", OleDbType.VarWChar, 255));
			// The non-key columns send only their current value.
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@CreateDate", "CreateDate", OleDbType.DBTimeStamp));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Text", "Text", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@SQLScript", "SQLScript", OleDbType.VarWChar));
		}
		
        /// <summary>
        /// Call AddDeleteCommandParameters method to add delete command parameters.
        /// </summary>
        /// <param name="deleteCommand">An System.Data.IDbCommand that is the delete command to add parameters to.</param>
		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
        {
            base.AddDeleteCommandParameters(deleteCommand);
			// Delete identifies the row by Name and Owner only, using the values the row had
			// before deletion.
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 255));
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Owner", "Owner", OleDbType.VarWChar, 255));
		}

        /// <summary>
        /// Updates the database with the data in the specified dataset.
        /// </summary>
        /// <param name="dataSetUpdate">The DataSet to use to update the database. The default table name is schemaRules.</param>
        /// <returns>The System.Int32 number of rows successfully updated from the System.Data.DataSet.</returns>
        public override int Update(DataSet dataSetUpdate)
        {
			// The base count is added to the adapter's own count in the return value.
			int rtnVal = base.Update(dataSetUpdate);

			// The commands are built once and cached; later calls only rebind their connection and
			// transaction.
			if (AdapterCommands.InsertCommand == null)
			{
				DbConnection.Open();

                //insert command
				IDbCommand insertCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
                insertCommand.CommandText = InsertCommandName;
                // The first row returned by the procedure is copied back into the DataRow after
                // the insert.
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
				AddDeleteCommandParameters(deleteCommand);
				AdapterCommands.DeleteCommand = deleteCommand;
			}
			else
			{
				// The cached commands are rebound so they run on the current connection and inside
				// its current transaction.
				DbConnection.Open();

				AdapterCommands.InsertCommand.Connection = (IDbConnection) DbConnection.Connection;
				AdapterCommands.InsertCommand.Transaction = (IDbTransaction)DbConnection.Transaction;

				AdapterCommands.UpdateCommand.Connection = (IDbConnection) DbConnection.Connection;
				AdapterCommands.UpdateCommand.Transaction = (IDbTransaction)DbConnection.Transaction;

				AdapterCommands.DeleteCommand.Connection = (IDbConnection) DbConnection.Connection;
				AdapterCommands.DeleteCommand.Transaction = (IDbTransaction) DbConnection.Transaction;
			}

			try
			{
                return rtnVal + Adapter.Update(dataSetUpdate);
			}
			finally
			{
				// The connection is closed even if the update throws.
				DbConnection.Close();
			}
		}

        /// <summary>
        /// Fills the specified dataset object with data from the database.
        /// </summary>
        /// <param name="dataSetFill">A System.Data.DataSet that you want to fill with the data. Do not include schema in the dataset.</param>
        /// <returns>A number of rows for schemaRules that gets filled with data.</returns>
        public override int Fill(DataSet dataSetFill)
        {
			// The SelectAll rows are added to whatever the base class loaded, and the two counts
			// are summed.
			int returnValue = base.Fill(dataSetFill);

			IDbCommand cmd = DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
			cmd.CommandText = SelectAllCommandName;
            return returnValue + this.LoadFromCommand(dataSetFill,cmd);
        }

        /// <summary>
        /// Fills a dataset with schemaRules.
        /// </summary>
        /// <param name="dataSetFill">A System.Data.DataSet that you want to fill with the data. Do not include schema in the dataset.</param>
        /// <param name="queryDefinition">A QueryDefinition to fill the dataset with.</param>
        /// <returns>A integer value for the number of rows that get filled.</returns>
        public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
        {
			if (queryDefinition == null)
			{
				throw new ArgumentNullException("queryDefinition");
			}

			IDbCommand cmd = DataObjectFactory.CreateCommand(this.DbConnection, CommandType.Text);

            // An empty TableName is replaced before the SQL is built; the caller's query object
            // keeps this value afterwards.
            if (queryDefinition.TableName.Length == 0)
            {
                queryDefinition.TableName = "viewschemaRules";
            }

			queryDefinition.BuildCommand(cmd);

			return this.LoadFromCommand(dataSetFill, cmd);
        }

        /// <summary>
        /// Fills the specified dataset object with data from the database.
        /// </summary>
        /// <param name="dataSetFill">A System.Data.DataSet that you want to fill with the data. Do not include schema in the dataset.</param>
        /// <param name="Name">A System.String value representing Name</param>
        /// <param name="Owner">A System.String value representing Owner</param>
        /// <returns>A number of rows for schemaRules that gets filled with data.</returns>
		public int FillByNameAndOwner(DataSet dataSetFill, string Name, string Owner)
        {
			// The rows are selected by the key pair Name and Owner, bound by position.
			IDbCommand cmd = DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
			cmd.CommandText = SelectByNameAndOwnerCommandName;
			cmd.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", OleDbType.VarWChar, 255, Name));
			cmd.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Owner", OleDbType.VarWChar, 255, Owner));

            return this.LoadFromCommand(dataSetFill, cmd);
        }

        #endregion
    }
}

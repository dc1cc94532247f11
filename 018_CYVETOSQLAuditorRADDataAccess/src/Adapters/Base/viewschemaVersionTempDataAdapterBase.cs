using System;
using System.Data;
using System.Data.OleDb;
using System.Data.SqlTypes;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
	/// <summary>
	/// Represents an auto generated base class DataAccessObject for the viewschemaVersionTemp DataAccessObject
	/// </summary>
	public abstract class viewschemaVersionTempDataAdapterBase : DataAccessObject
	{

		#region Constructors

		/// <summary>
		/// The viewschemaVersionTempDataAdapterBase Constructor which sets the database connection within this Data Adapter
		/// </summary>
		/// <param name="dbconnection"></param>
		protected viewschemaVersionTempDataAdapterBase(DatabaseConnection dbconnection) : this()
		{
			// Binds this adapter to the caller's connection and transaction, after the
			// parameterless constructor has set the command names and table mapping.
			UseConnectionAndTransaction(dbconnection);
		}

		#endregion

		#region Command definitions
		/// <summary>
		/// The SelectByidAndschema_ver command name.
		/// </summary>
		protected string SelectByidAndschema_verCommandName = "gp_viewschemaVersionTemp_SelectByidAndschema_ver";
		#endregion

		#region Constructor
		/// <summary>
		/// Initializes a new instance of the <see cref="viewschemaVersionTempDataAdapterBase"/> class.
		/// </summary>
		public viewschemaVersionTempDataAdapterBase() : base()
		{
			// These procedure names are used later by Update and Fill. They must match the stored
			// procedures in the database.
			InsertCommandName = "gp_viewschemaVersionTemp_Insert";
			UpdateCommandName = "gp_viewschemaVersionTemp_Update";
			DeleteCommandName = "gp_viewschemaVersionTemp_Delete";
			SelectAllCommandName = "gp_viewschemaVersionTemp_SelectAll";
			
			// Maps the default result table "Table" to this name, so Fill and Update work on the
			// same DataTable.
			Adapter.TableMappings.Add("Table", "viewschemaVersionTemp");
		}
		#endregion

		#region DataObjectFactory

		/// <summary>
		/// Overrides the DataObjectFactory factory to return the correct data object factory for this data provider.
		/// </summary>
		/// <returns>DatabaseAccessObjectFactory for creating data access commands.</returns>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}
		#endregion

		#region Command Parameter Definitions

		/// <summary>
		/// Adds the insert command parameters.
		/// </summary>
		/// <param name="insertCommand">The insert command.</param>
		protected override void AddInsertCommandParameters(IDbCommand insertCommand)
		{
			//First add the parameters from the base object...
			base.AddInsertCommandParameters(insertCommand);

				
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@id", "id", OleDbType.Integer));		
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@schema_ver", "schema_ver", OleDbType.Integer));		
		}

		/// <summary>
		/// Adds the update command parameters.
		/// </summary>
		/// <param name="updateCommand">The update command.</param>
		protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
		{
			//First add the parameters from the base object...
			base.AddUpdateCommandParameters(updateCommand);

				
			// The key is made of both id and schema_ver. Both are sent as Original values so the
			// procedure can find the row even if either field was changed; the new values follow
			// in the other two parameters.
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@idOriginal", "id", OleDbType.Integer, DataRowVersion.Original));		
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@id", "id", OleDbType.Integer));		
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@schema_verOriginal", "schema_ver", OleDbType.Integer, DataRowVersion.Original));		
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@schema_ver", "schema_ver", OleDbType.Integer));		
		}

		/// <summary>
		/// Adds the delete command parameters.
		/// </summary>
		/// <param name="deleteCommand">The delete command.</param>
		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
		{
			//First add the parameters from the base object...
			base.AddDeleteCommandParameters(deleteCommand);
			
			// Delete matches on the pair id and schema_ver, so both values are required.
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@id", "id", OleDbType.Integer));		
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@schema_ver", "schema_ver", OleDbType.Integer));		
		}

		#endregion


		#region Overriden Update
		/// <summary>
		/// Updates the database based on changes made to a specific DataSet.
		/// </summary>
		/// <param name="dataSetUpdate">The DataSet instance containing the updated row values.</param>
		/// <returns>The number of rows changed in the DataSet (inserted, updated or deleted).</returns>
		public override int Update(DataSet dataSetUpdate)
		{
			int baseResult = base.Update(dataSetUpdate);
			
			// Make sure that the standard commands are generated.
			if (AdapterCommands.InsertCommand == null)
			{
				// The commands are built once, on the first Update, with the connection opened
				// first, and are cached in AdapterCommands.
				DbConnection.Open();

				// Insert
				IDbCommand insertCmd = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				insertCmd.CommandText = InsertCommandName; 
				// FirstReturnedRecord writes the first row returned by the procedure back into the
				// DataRow.
				insertCmd.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddInsertCommandParameters(insertCmd);
				AdapterCommands.InsertCommand = insertCmd;

				// Update
				IDbCommand updateCmd = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				updateCmd.CommandText = UpdateCommandName; 
				updateCmd.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddUpdateCommandParameters(updateCmd);
				AdapterCommands.UpdateCommand = updateCmd;

				// Delete
				IDbCommand deleteCmd = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				deleteCmd.CommandText = DeleteCommandName; 
				AddDeleteCommandParameters(deleteCmd);
				AdapterCommands.DeleteCommand = deleteCmd;
			}
			else
			{
				//Make sure we change the connection object on the commands because the transaction have changed on this class.
				DbConnection.Open();
				// The cached commands are pointed again at the current connection and transaction.
				// Without this they could run on a stale transaction.
				AdapterCommands.InsertCommand.Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.InsertCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
				AdapterCommands.UpdateCommand.Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.UpdateCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
				AdapterCommands.DeleteCommand.Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.DeleteCommand.Transaction = (IDbTransaction)DbConnection.Transaction;	
			}

			// The connection is closed in finally even if the update fails.
			try
			{
				return baseResult + Adapter.Update(dataSetUpdate);
			}
			finally
			{
				// close the connection
				DbConnection.Close();
			}	
		}

		#endregion


		#region Fill

		/// <summary>
		/// Updates the DataSet with records by calling an auto generated select all stored procedure.
		/// </summary>
		/// <param name="dataSetFill">The DataSet to fill.</param>
		/// <returns>The number of rows affected in the DataSet after the fill operation.</returns>
		public override int Fill(DataSet dataSetFill)
		{
			int baseResult = base.Fill(dataSetFill);
			IDbCommand selectAllCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			selectAllCommand.CommandText = SelectAllCommandName; 
				
			return (baseResult + LoadFromCommand(dataSetFill, selectAllCommand));
		}

		/// <summary>
		/// Fill a DataSet with data from a data source using the results from a SELECT sql statement constructed by the Query argument.
		/// </summary>
		/// <param name="dataSetFill">A DataSet to fill.</param>
		/// <param name="queryDefinition">A query definition object which is used to construct a WHERE, ORDER BY and if DISTINCT rows are required. A SQL SELECT statement is created using these values.</param>
		/// <returns>The number of rows affected in the DataSet.</returns>
		public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			if (queryDefinition == null) throw new ArgumentNullException("queryDefinition");
			
			IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.Text);
			// An empty TableName defaults to this view. A non-empty name is left as given.
			if (queryDefinition.TableName.Length == 0) queryDefinition.TableName = "viewschemaVersionTemp";
			queryDefinition.BuildCommand(selectCommand);
			return LoadFromCommand(dataSetFill, selectCommand);		
		}

		#endregion

		#region Fill Data Methods By Constraints


		 /// <summary>
        /// Fill a Dataset based on constraints exactly matching defined in the ByidAndschema_ver search field definition
        /// </summary>
		/// <param name="dataSetFill">A DataSet to fill.</param>
		/// <param name="id">A integer representing the id to search with.</param>
		/// <param name="schema_ver">A integer representing the schema_ver to search with.</param>
        public int FillByidAndschema_ver (DataSet dataSetFill,int id,int schema_ver)
        {
	        IDbCommand loadCommand = DataObjectFactory.CreateCommand(DbConnection , CommandType.StoredProcedure);
	        loadCommand.CommandText = SelectByidAndschema_verCommandName;
				// Both parameters are needed, because the lookup matches on the pair of values.
				loadCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@id",OleDbType.Integer , id));
				loadCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@schema_ver",OleDbType.Integer , schema_ver));
        return LoadFromCommand(dataSetFill, loadCommand);

        }	
		#endregion
	}
}

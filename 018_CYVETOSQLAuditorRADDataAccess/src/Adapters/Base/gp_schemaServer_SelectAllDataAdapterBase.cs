using System;
using System.Data;
using System.Data.OleDb;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
// Import the required namespaces
using CYVETO.SQLAuditor.RAD.Common;


namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
	/// <summary>
	/// Adapter for the gp_schemaServer_SelectAll table that does all writes and keyed reads through
	/// stored procedures. ServerName is the key here. The delete, the update's original-value match
	/// and FillByServerName all locate a row by it.
	/// </summary>
	public abstract class gp_schemaServer_SelectAllDataAdapterBase : DataAccessObject
	{
		#region Constructors and finalizers

		/// <summary>
		/// Chains to the parameterless constructor first, so the command names and the "Table"
		/// mapping exist before the shared connection and transaction are attached.
		/// </summary>
		protected gp_schemaServer_SelectAllDataAdapterBase(DatabaseConnection dbconnection) : this()
		{
			// Using a connection and transaction; do not open or close
			UseConnectionAndTransaction(dbconnection);
		}
		#endregion


		#region Stored procedure names

		/// <summary>
		/// FillByServerName uses this name. It follows the same "gp_gp_" pattern as the command
		/// names set in the constructor.
		/// </summary>
		protected string SelectByServerNameCommandName = "gp_gp_schemaServer_SelectAll_SelectByServerName";
		#endregion
		#region Constructors and finalizers

		public gp_schemaServer_SelectAllDataAdapterBase()
		{
			InsertCommandName = "gp_gp_schemaServer_SelectAll_Insert";
			UpdateCommandName = "gp_gp_schemaServer_SelectAll_Update";
			DeleteCommandName = "gp_gp_schemaServer_SelectAll_Delete";
			SelectAllCommandName = "gp_gp_schemaServer_SelectAll_SelectAll";
			// Maps the adapter's default "Table" result to the DataTable named
			// gp_schemaServer_SelectAll. Fill loads rows into that table, and Update(DataSet)
			// finds changed rows there, so renaming either side breaks both.
			Adapter.TableMappings.Add("Table", "gp_schemaServer_SelectAll");
		}
		#endregion


		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}


		#region Command parameter creation

		/// <summary>
		/// Parameter names, order and sizes must stay in step with the insert stored procedure.
		/// Each source column name must match a DataTable column, because the adapter reads row
		/// values through it.
		/// </summary>
		protected override void AddInsertCommandParameters(IDbCommand insertCommand)
		{
			// Base parameters are added ahead of the column parameters.
			base.AddInsertCommandParameters (insertCommand);
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter ("@ServerName", "ServerName", OleDbType.VarWChar, 255));
			// Edition is sized 128 while the other text columns use 255. Keep each size in step
			// with the procedure's declaration.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter ("@Edition", "Edition", OleDbType.VarWChar, 128));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter ("@EngineEdition", "EngineEdition", OleDbType.Integer));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter ("@ProductLevel", "ProductLevel", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter ("@ProductVersion", "ProductVersion", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter ("@MachineName", "MachineName", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter ("@InstanceName", "InstanceName", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter ("@Collation", "Collation", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter ("@IsClustered", "IsClustered", OleDbType.Boolean));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter ("@IsFullTextInstalled", "IsFullTextInstalled", OleDbType.Boolean));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter ("@IsIntegratedSecurityOnly", "IsIntegratedSecurityOnly", OleDbType.Boolean));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter ("@IsSingleUser", "IsSingleUser", OleDbType.Boolean));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter ("@IsSyncWithBackup", "IsSyncWithBackup", OleDbType.Boolean));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter ("@LicenseType", "LicenseType", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter ("@NumLicenses", "NumLicenses", OleDbType.Integer));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter ("@ProcessID", "ProcessID", OleDbType.Integer));
		}

		protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
		{
			base.AddUpdateCommandParameters (updateCommand);
			// This reads the Original row version, so the procedure can still find the row after
			// ServerName itself has been edited. @ServerName below carries the new value. Without
			// it, the procedure would have only the edited name to match on.
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter ("@ServerNameOriginal", "ServerName", OleDbType.VarWChar, 255, DataRowVersion.Original));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter ("@ServerName", "ServerName", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter ("@Edition", "Edition", OleDbType.VarWChar, 128));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter ("@EngineEdition", "EngineEdition", OleDbType.Integer));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter ("@ProductLevel", "ProductLevel", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter ("@ProductVersion", "ProductVersion", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter ("@MachineName", "MachineName", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter ("@InstanceName", "InstanceName", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter ("@Collation", "Collation", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter ("@IsClustered", "IsClustered", OleDbType.Boolean));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter ("@IsFullTextInstalled", "IsFullTextInstalled", OleDbType.Boolean));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter ("@IsIntegratedSecurityOnly", "IsIntegratedSecurityOnly", OleDbType.Boolean));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter ("@IsSingleUser", "IsSingleUser", OleDbType.Boolean));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter ("@IsSyncWithBackup", "IsSyncWithBackup", OleDbType.Boolean));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter ("@LicenseType", "LicenseType", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter ("@NumLicenses", "NumLicenses", OleDbType.Integer));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter ("@ProcessID", "ProcessID", OleDbType.Integer));
		}

		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
		{
			base.AddDeleteCommandParameters (deleteCommand);
			// ServerName alone identifies the row to delete.
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter ("@ServerName", "ServerName", OleDbType.VarWChar, 255));
		}

		#endregion


		#region Update and Fill overrides

		/// <summary>
		/// Runs the base update, then sends this DataSet's changes through the cached insert,
		/// update and delete commands. The result is the sum of both row counts.
		/// </summary>
		public override int Update(DataSet dataSetUpdate)
		{
			int rowsAffected = base.Update (dataSetUpdate);

			// Create commands if they haven't already been created
			if (AdapterCommands.InsertCommand == null)
			{
				// Create and prepare insert command
				DbConnection.Open();
				// The check above tests only InsertCommand, which stands for all three commands
				// because this branch always creates them together.
				IDbCommand insertCommand = DataObjectFactory.CreateCommand (DbConnection, CommandType.StoredProcedure);
				insertCommand.CommandText = InsertCommandName;
				// The first row the procedure returns is copied back into the DataRow, so values
				// set on the server replace the local ones.
				insertCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddInsertCommandParameters (insertCommand);
				AdapterCommands.InsertCommand = insertCommand;

				// Create and prepare update command
				IDbCommand updateCommand = DataObjectFactory.CreateCommand (DbConnection, CommandType.StoredProcedure);
				updateCommand.CommandText = UpdateCommandName;
				updateCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddUpdateCommandParameters (updateCommand);
				AdapterCommands.UpdateCommand = updateCommand;

				// Create and prepare delete command
				IDbCommand deleteCommand = DataObjectFactory.CreateCommand (DbConnection, CommandType.StoredProcedure);
				deleteCommand.CommandText = DeleteCommandName;
				AddDeleteCommandParameters (deleteCommand);
				AdapterCommands.DeleteCommand = deleteCommand;
			}
			else
			{
				// Commands have been created already
				DbConnection.Open();
				// The cached commands still point at the connection and transaction from an
				// earlier call. Rebinding makes them run on the current connection, inside its
				// current transaction.
				AdapterCommands.InsertCommand.Connection = (IDbConnection) DbConnection.Connection;
				AdapterCommands.InsertCommand.Transaction = (IDbTransaction) DbConnection.Transaction;
				AdapterCommands.UpdateCommand.Connection = (IDbConnection) DbConnection.Connection;
				AdapterCommands.UpdateCommand.Transaction = (IDbTransaction) DbConnection.Transaction;
				AdapterCommands.DeleteCommand.Connection = (IDbConnection) DbConnection.Connection;
				AdapterCommands.DeleteCommand.Transaction = (IDbTransaction) DbConnection.Transaction;
			}

			// Close runs even when Adapter.Update throws.
			try
			{
				// Perform the update
				return rowsAffected + Adapter.Update (dataSetUpdate);
			}
			finally
			{
				DbConnection.Close();
			}
		}


		/// <summary>
		/// Rows loaded here use the same table mapping that Update uses, so the filled DataSet can
		/// be sent straight back through Update. A new SelectAll command is built on every call,
		/// and base.Fill's count is added to the result.
		/// </summary>
		public override int Fill(DataSet dataSetFill)
		{
			// Populates a DataSet with records from the data store by executing the SelectAll stored procedure
			// The benefits are that DataSet can be updated by executing the Update method, and the adapter is ready
			// for Inserts, Updates, and Deletes without additional work
			int rowsAffected = base.Fill (dataSetFill);
			IDbCommand selectAllCommand = DataObjectFactory.CreateCommand (DbConnection, CommandType.StoredProcedure);
			selectAllCommand.CommandText = SelectAllCommandName;
			return rowsAffected + LoadFromCommand(dataSetFill, selectAllCommand);
		}

		/// <summary>
		/// <para>This method fills a DataSet with records executed from the given Query object.</para>
		/// <para>The benefit of using this method is that a specific view of the database can be specified
		/// at run-time using a Query object. With that said, the DataSet will NOT be updatable because no Query
		/// object is valid for an Update operation. In addition, the adapter will NOT be ready for                   Insert/Update/Delete operations.</para>
		/// <param name="dataSetFill">The DataSet to fill with records.</param>
		/// <param name="queryDefinition">The Query object to use to create the SQL command</param>
		/// <returns>The number of rows added to or refreshed in the DataSet.</returns>
		/// <remarks>
		/// <example>
		/// <para>Example usage with Query object using User-defined search condition:</para>
		/// <para><c>// Create a new database filter</para>
		/// <para>SqlDatabaseFilter filter = new SqlDatabaseFilter();</para>
		/// <para>filter.AddParameter(new DatabaseParameter("@Description", OleDbType.VarChar, 50, ParameterDirection.Input, "Bill"));</para>
		/// <para>filter.SqlSearchCondition = "Description LIKE @Description";</para>
		/// <para></para>
		/// <para>// Create a new Query</para>
		/// <para>Query query = new Query();</para>
		/// <para>query.TableName = "Product";</para>
		/// <para>query.AddFilter(filter);</para>
		/// <para></para>
		/// <para>// Fill the DataSet like this, passing in Query object</para>
		/// <para>ProductDA.FillByQuery(Northwind.Product, query);</para>
		/// </example>
		/// </remarks>
		/// </summary>
		public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			// A null query is rejected before any command is created.
			if (queryDefinition == null)
			{
				throw new ArgumentNullException("queryDefinition");
			}

			// Create the command using the Query object
			IDbCommand selectByQueryCommand = DataObjectFactory.CreateCommand (DbConnection, CommandType.Text);
			// The fallback applies only when TableName is empty. It writes into the caller's
			// Query, which keeps this table name afterwards.
			if (queryDefinition.TableName.Length == 0)
			{
				// Set a default table name; this may be overwritten by a BuildCommand call
				queryDefinition.TableName = "gp_schemaServer_SelectAll";
			}
			// The command is plain text rather than a stored procedure because the Query supplies
			// the SQL.
			queryDefinition.BuildCommand (selectByQueryCommand);
			return LoadFromCommand (dataSetFill, selectByQueryCommand);
		}
		#endregion


		#region Database operations

		/// <summary>
		/// This fill method fills the given DataSet at run-time by calling the SelectBy stored procedure.
		/// </summary>
		/// <param name="dataSetFill">The DataSet to fill with records.</param>
		
		public int FillByServerName(DataSet dataSetFill, string ServerName)
		{
			// Each call builds a new command. The value is bound directly rather than through a
			// source column, since no DataRow is involved.
			IDbCommand selectCommand = DataObjectFactory.CreateCommand (DbConnection, CommandType.StoredProcedure);
			selectCommand.CommandText = SelectByServerNameCommandName;

			// Create the stored procedure command parameters and set the values
			selectCommand.Parameters.Add (DataObjectFactory.CreateCommandParameter ("@ServerName", OleDbType.VarWChar, 255, ServerName));

			// Populate the DataSet with the row from the given primary key by invoking LoadFromCommand
			return LoadFromCommand (dataSetFill, selectCommand);
		}
		
		#endregion
	}
}

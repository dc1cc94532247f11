/*
 * Moves viewschemaServer rows, one per ServerName, between a DataSet and the gp_viewschemaServer
 * stored procedures. The rows describe a database server through its edition, version, machine and
 * instance names, collation, several flags and licence numbers. On its first call, Update builds
 * the insert, update and delete commands and stores them in AdapterCommands. Each later call
 * reopens the connection, rebinds the stored commands to the current connection and transaction,
 * applies the DataSet changes, and closes the connection. Rows can be loaded in full, through a
 * query object, or by a single server name.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using RAD.AppFramework;
using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
	public abstract class viewschemaServerDataAdapterBase : DataAccessObject
	{

		/// <summary>
		/// Read only by FillByServerName; because the field is protected, a subclass can swap the
		/// procedure name.
		/// </summary>
		protected string SelectByServerNameCommandName = "gp_viewschemaServer_SelectByServerName";

		/// <summary>
		/// Chains to the parameterless constructor first, so the command names and table mapping
		/// are set before the given connection and transaction are bound.
		/// </summary>
		protected viewschemaServerDataAdapterBase(DatabaseConnection dbconnection) : this()
		{
			this.UseConnectionAndTransaction(dbconnection);
		}

		public viewschemaServerDataAdapterBase()
		{
			InsertCommandName = "gp_viewschemaServer_Insert";
			UpdateCommandName = "gp_viewschemaServer_Update";
			DeleteCommandName = "gp_viewschemaServer_Delete";
			SelectAllCommandName = "gp_viewschemaServer_SelectAll";
			// The first result set, named "Table" by default, is loaded into and saved from the
			// DataTable named viewschemaServer.
			this.Adapter.TableMappings.Add("Table", "viewschemaServer");
		}

		override protected DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return  CommonFactory.CreateDataObjectFactory();
		}

		override protected void AddInsertCommandParameters(System.Data.IDbCommand insertCommand)
		{
			base.AddInsertCommandParameters(insertCommand);
			
			// Each parameter reads the DataRow column with the same name as the parameter, without
			// the @ sign.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ServerName", "ServerName", System.Data.OleDb.OleDbType.VarWChar, 255));
			// Edition is declared as up to 128 characters, unlike the 255 used for the other text
			// columns.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Edition", "Edition", System.Data.OleDb.OleDbType.VarWChar, 128));
			// EngineEdition, NumLicenses and ProcessID are sent as integers.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@EngineEdition", "EngineEdition", System.Data.OleDb.OleDbType.Integer));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ProductLevel", "ProductLevel", System.Data.OleDb.OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ProductVersion", "ProductVersion", System.Data.OleDb.OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@MachineName", "MachineName", System.Data.OleDb.OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@InstanceName", "InstanceName", System.Data.OleDb.OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Collation", "Collation", System.Data.OleDb.OleDbType.VarWChar, 255));
			// The five Is flags are sent as Boolean values, so each DataRow column should hold
			// true or false.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@IsClustered", "IsClustered", System.Data.OleDb.OleDbType.Boolean));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@IsFullTextInstalled", "IsFullTextInstalled", System.Data.OleDb.OleDbType.Boolean));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@IsIntegratedSecurityOnly", "IsIntegratedSecurityOnly", System.Data.OleDb.OleDbType.Boolean));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@IsSingleUser", "IsSingleUser", System.Data.OleDb.OleDbType.Boolean));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@IsSyncWithBackup", "IsSyncWithBackup", System.Data.OleDb.OleDbType.Boolean));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@LicenseType", "LicenseType", System.Data.OleDb.OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@NumLicenses", "NumLicenses", System.Data.OleDb.OleDbType.Integer));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ProcessID", "ProcessID", System.Data.OleDb.OleDbType.Integer));
		}

		override protected void AddUpdateCommandParameters(System.Data.IDbCommand updateCommand)
		{
			base.AddUpdateCommandParameters(updateCommand);
			
			// The Original version carries ServerName as it was loaded, so the procedure can find
			// a renamed row. Renaming "S1" to "S2" sends "S1" here and "S2" in @ServerName.
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ServerNameOriginal", "ServerName", System.Data.OleDb.OleDbType.VarWChar, 255, System.Data.DataRowVersion.Original));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ServerName", "ServerName", System.Data.OleDb.OleDbType.VarWChar, 255));
			// The remaining parameters match the insert command in name, column, type and size.
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Edition", "Edition", System.Data.OleDb.OleDbType.VarWChar, 128));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@EngineEdition", "EngineEdition", System.Data.OleDb.OleDbType.Integer));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ProductLevel", "ProductLevel", System.Data.OleDb.OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ProductVersion", "ProductVersion", System.Data.OleDb.OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@MachineName", "MachineName", System.Data.OleDb.OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@InstanceName", "InstanceName", System.Data.OleDb.OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Collation", "Collation", System.Data.OleDb.OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@IsClustered", "IsClustered", System.Data.OleDb.OleDbType.Boolean));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@IsFullTextInstalled", "IsFullTextInstalled", System.Data.OleDb.OleDbType.Boolean));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@IsIntegratedSecurityOnly", "IsIntegratedSecurityOnly", System.Data.OleDb.OleDbType.Boolean));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@IsSingleUser", "IsSingleUser", System.Data.OleDb.OleDbType.Boolean));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@IsSyncWithBackup", "IsSyncWithBackup", System.Data.OleDb.OleDbType.Boolean));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@LicenseType", "LicenseType", System.Data.OleDb.OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@NumLicenses", "NumLicenses", System.Data.OleDb.OleDbType.Integer));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ProcessID", "ProcessID", System.Data.OleDb.OleDbType.Integer));
		}

		override protected void AddDeleteCommandParameters(System.Data.IDbCommand deleteCommand)
		{
			base.AddDeleteCommandParameters(deleteCommand);
			
			// Deletion is keyed by ServerName alone, the same key FillByServerName selects by.
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ServerName", "ServerName", System.Data.OleDb.OleDbType.VarWChar, 255));
		   
		}
		
		public override int Update(DataSet dataSetUpdate)
		{
			

			// The base count is added to the rows Adapter.Update applies, and the sum is returned.
			int totalRowsAffected = base.Update(dataSetUpdate);
			// A null insert command marks the first call. All three commands are built together
			// here, so the else branch can rebind each one without checking it.
			if (AdapterCommands.InsertCommand == null)
			{
				DbConnection.Open();
				System.Data.IDbCommand insertCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				insertCommand.CommandText = InsertCommandName;
				// FirstReturnedRecord writes the first row the procedure returns back into the
				// DataRow, so values the database sets reach the DataSet.
				insertCommand.UpdatedRowSource = System.Data.UpdateRowSource.FirstReturnedRecord;
				AddInsertCommandParameters(insertCommand);
				AdapterCommands.InsertCommand = insertCommand;

				System.Data.IDbCommand updateCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				updateCommand.CommandText = UpdateCommandName;
				updateCommand.UpdatedRowSource = System.Data.UpdateRowSource.FirstReturnedRecord;
				AddUpdateCommandParameters(updateCommand);
				AdapterCommands.UpdateCommand = updateCommand;
				
				// The delete command keeps its default UpdatedRowSource, since nothing is written
				// back for a removed row.
				System.Data.IDbCommand deleteCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				deleteCommand.CommandText = DeleteCommandName;
				AddDeleteCommandParameters(deleteCommand);
				AdapterCommands.DeleteCommand = deleteCommand;
			}
			else
			{
				// The stored commands still hold the connection and transaction from an earlier
				// call. Each is rebound so this call runs inside the transaction DbConnection
				// holds now.
				DbConnection.Open();
				AdapterCommands.InsertCommand.Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.InsertCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
				AdapterCommands.UpdateCommand.Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.UpdateCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
				AdapterCommands.DeleteCommand.Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.DeleteCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
			}

			try
			{
				// Adapter.Update uses the stored commands to apply each changed row in the mapped
				// viewschemaServer table.
				return totalRowsAffected + this.Adapter.Update(dataSetUpdate);
			}
			finally
			{
				// Closes the connection opened above on both the normal and the exception path.
				DbConnection.Close();
			}
		   
		}

		public override int Fill(DataSet dataSetFill)
		{
			// The result is the base Fill count plus whatever LoadFromCommand returns for the
			// select-all procedure.
			int totalRowsAffected = base.Fill(dataSetFill);

			System.Data.IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			selectCommand.CommandText = SelectAllCommandName;

			return totalRowsAffected + LoadFromCommand(dataSetFill, selectCommand);
		}

		public override int FillByQuery(DataSet dataSetFill, global::RAD.AppFramework.QueryObjects.Query queryDefinition)
		{

			// A null query definition is rejected before any command is created.
			if (queryDefinition == null)
			{
				throw new ArgumentNullException("queryDefinition");
			}
			
			System.Data.IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.Text);

			// An empty table name defaults to viewschemaServer before the SQL is built. The change
			// remains on the caller's query object.
			if (queryDefinition.TableName.Length == 0)
			{
				queryDefinition.TableName = "viewschemaServer";
			}

			queryDefinition.BuildCommand(selectCommand);

			return LoadFromCommand(dataSetFill, selectCommand);
		}

		public int FillByServerName(DataSet dataSetFill, System.String ServerName)
		{
		
			System.Data.IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			selectCommand.CommandText = SelectByServerNameCommandName;
			
			// ServerName is passed as a fixed value, not bound to a DataRow column, and is
			// declared as up to 255 characters.
			selectCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ServerName", System.Data.OleDb.OleDbType.VarWChar, 255, ServerName));
		  
			return LoadFromCommand(dataSetFill, selectCommand);
		}
	}
}

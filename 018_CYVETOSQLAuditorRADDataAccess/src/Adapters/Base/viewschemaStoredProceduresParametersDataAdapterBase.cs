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
	/// Provides data adapter functionality.  Retrieves data, saves data, and maps parameters for the viewschemaStoredProceduresParameters page.
	/// </summary>
	public abstract class viewschemaStoredProceduresParametersDataAdapterBase : DataAccessObject
	{
		///The public constructor should take no arguments.
		public viewschemaStoredProceduresParametersDataAdapterBase() : base()
		{
			InsertCommandName = "gp_viewschemaStoredProceduresParameters_Insert";
			UpdateCommandName = "gp_viewschemaStoredProceduresParameters_Update";
			DeleteCommandName = "gp_viewschemaStoredProceduresParameters_Delete";
			SelectAllCommandName = "gp_viewschemaStoredProceduresParameters_SelectAll";

			// Query results arrive in the adapter's default source table "Table"; this mapping
			// loads them into a DataTable named viewschemaStoredProceduresParameters instead.
			Adapter.TableMappings.Add("Table", "viewschemaStoredProceduresParameters");
		}///End Public Constructor


		///This constructor takes a valid database connection that will be assigned to the new <see cref="DataAccessObject"/> and takes necessary steps to set up the connection.
		protected viewschemaStoredProceduresParametersDataAdapterBase(DatabaseConnection dbconnection) : this()
		{
			// this() runs first, so the command names and table mapping are set before the
			// connection and transaction are attached.
			UseConnectionAndTransaction(dbconnection);
		}///End Protected Constructor

		///Holds the stored procedure name for select by a specific field.
		protected string SelectByIDAndParameterNameCommandName = "gp_viewschemaStoredProceduresParameters_SelectByIDAndParameterName";

		///Creates and returns a data object factory for <see cref="DatabaseAccessObjectFactory"/>.
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}///End Method CreateDataObjectFactory

		///Assigns the variable parameters with passed values.
		protected override void AddInsertCommandParameters(IDbCommand insertCommand)
		{
			base.AddInsertCommandParameters (insertCommand);
			// OLE DB binds parameters by position, not by name, so this order must match the
			// insert procedure's parameter list.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter(
				"@ID", "ID", OleDbType.Integer));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter(
				"@Order", "Order", OleDbType.Integer));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter(
				"@ParameterName", "ParameterName", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter(
				"@ParameterType", "ParameterType", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter(
				"@ParameterLength", "ParameterLength", OleDbType.Integer));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter(
				"@OutputParameter", "OutputParameter", OleDbType.Boolean));
		}///End Method AddInsertCommandParameters

		///Assigns the variable parameters with passed values.
		protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
		{
			base.AddUpdateCommandParameters (updateCommand);
			// The Original values pick out the row to change, so ID and ParameterName can
			// themselves be edited; bound to current values, the update would look for the new
			// key.
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter(
				"@IDOriginal", "ID", OleDbType.Integer, DataRowVersion.Original));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter(
				"@ID", "ID", OleDbType.Integer));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter(
				"@ParameterNameOriginal", "ParameterName", OleDbType.VarWChar, 255, DataRowVersion.Original));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter(
				"@ParameterName", "ParameterName", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter(
				"@Order", "Order", OleDbType.Integer));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter(
				"@ParameterType", "ParameterType", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter(
				"@ParameterLength", "ParameterLength", OleDbType.Integer));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter(
				"@OutputParameter", "OutputParameter", OleDbType.Boolean));
		}///End Method AddUpdateCommandParameters

		///Assigns the variable parameters with passed values.
		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
		{
			base.AddDeleteCommandParameters (deleteCommand);
			// Only the two key columns are sent, so the delete procedure locates the row by ID and
			// ParameterName.
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter(
				"@ID", "ID", OleDbType.Integer));
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter(
				"@ParameterName", "ParameterName", OleDbType.VarWChar, 255));
		}///End Method AddDeleteCommandParameters


		///Saves all changes of data to the database.
		public override int Update(DataSet dataSetUpdate)
		{
			// Rows saved by the base class are added to the count returned below.
			int rowsAffected = base.Update(dataSetUpdate);

			// The three commands are built only on the first Update and reused afterwards. Only
			// InsertCommand is tested, so all three must be set together.
			if(AdapterCommands.InsertCommand == null)
			{
				DbConnection.Open();

				//Create a new command for each of the insert, update and delete stored procedures.
				IDbCommand insertCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				insertCommand.CommandText = InsertCommandName;
				// Values in the first record the procedure returns are copied back into the saved
				// DataRow. The delete command has no such setting.
				insertCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddInsertCommandParameters(insertCommand);
				AdapterCommands.InsertCommand = insertCommand;

				IDbCommand updateCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				updateCommand.CommandText = UpdateCommandName;
				updateCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddUpdateCommandParameters(updateCommand);
				AdapterCommands.UpdateCommand = updateCommand;

				IDbCommand deleteCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				deleteCommand.CommandText = DeleteCommandName;
				AddDeleteCommandParameters(deleteCommand);
				AdapterCommands.DeleteCommand = deleteCommand;
			}
			else
			{
				// Reused commands are re-bound on each call, since the connection or transaction
				// may have changed since they were built.
				DbConnection.Open();
				AdapterCommands.InsertCommand.Connection = DbConnection.Connection;
				AdapterCommands.InsertCommand.Transaction = DbConnection.Transaction;
				AdapterCommands.UpdateCommand.Connection = DbConnection.Connection;
				AdapterCommands.UpdateCommand.Transaction = DbConnection.Transaction;
				AdapterCommands.DeleteCommand.Connection = DbConnection.Connection;
				AdapterCommands.DeleteCommand.Transaction = DbConnection.Transaction;
			}
			try
			{
				// The connection is closed in finally even when the adapter update throws.
				return rowsAffected + Adapter.Update(dataSetUpdate);
			}
			finally
			{
				DbConnection.Close();
			}
		}///End Method Update

		///Loads the supplied dataset with all records retrieved from the database.
		public override int Fill(DataSet dataSetFill)
		{
			// Rows loaded by the base class are added to the count returned.
			int rowsAffected = base.Fill (dataSetFill);
			IDbCommand command = DataObjectFactory.CreateCommand(
				DbConnection, CommandType.StoredProcedure);
			command.CommandText = SelectAllCommandName;
			return rowsAffected + LoadFromCommand(dataSetFill, command);
		}///End Method Fill
		
		///Loads the supplied dataset with the records matching the supplied query.
		public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			if(queryDefinition == null)
			{
				throw new ArgumentNullException("queryDefinition");
			}
			
			IDbCommand command = DataObjectFactory.CreateCommand(
				DbConnection, CommandType.Text);
				
			// This sets the name on the caller's Query object, which keeps it after the call.
			if(queryDefinition.TableName.Length == 0)
			{
				// Add table name if not set
				queryDefinition.TableName = "viewschemaStoredProceduresParameters";
			}
			queryDefinition.BuildCommand(command);

			return LoadFromCommand(dataSetFill, command);

		}///End Method FillByQuery
		
		/// <summary>
		/// Loads the supplied dataset with the records retrieved from the database by selecting on the main primary keys.
		/// </summary>
		public int FillByIDAndParameterName (DataSet dataSetFill,int ID ,string ParameterName)
		{
			IDbCommand command = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			command.CommandText = SelectByIDAndParameterNameCommandName;

			// Order and the 255-character size follow the select procedure's parameters.
			command.Parameters.Add(DataObjectFactory.CreateCommandParameter(
				"@ID", OleDbType.Integer, ID));			
			command.Parameters.Add(DataObjectFactory.CreateCommandParameter(
				 "@ParameterName", OleDbType.VarWChar, 255, ParameterName));			
		
			return LoadFromCommand(dataSetFill, command);
		}///End Method FillByIDAndParameterName

	}///End Class viewschemaStoredProceduresParametersDataAdapterBase

}///End Namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base

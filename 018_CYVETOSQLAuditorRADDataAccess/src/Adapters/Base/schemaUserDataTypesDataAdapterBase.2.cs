using System;
using System.Data;
using System.Data.OleDb;
using RAD.AppFramework.Data;
using RAD.AppFramework.Exceptions;
using RAD.AppFramework.Utility;
using RAD.AppFramework.Configuration;
using RAD.AppFramework.QueryObjects;
using RAD.AppFramework.DataExceptions;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
/// <summary>
/// DataAdapter Base class for the schemaUserDataTypes table
/// </summary>
public abstract class schemaUserDataTypesDataAdapterBase :DataAccessObject
{
	// Constructors
	protected schemaUserDataTypesDataAdapterBase () :base() 
	{
		//Commands
	
		//Name of commands in the selectcommand
		InsertCommandName = "gp_schemaUserDataTypes_Insert";
		UpdateCommandName = "gp_schemaUserDataTypes_Update";
		DeleteCommandName = "gp_schemaUserDataTypes_Delete";
		SelectAllCommandName = "gp_schemaUserDataTypes_SelectAll";
				
		//Table Mappings
		Adapter.TableMappings.Add("Table", "schemaUserDataTypes");
	}
	
	/// <summary>
	/// Calls the parameterless constructor first, so names and mapping exist before the connection
	/// is taken over.
	/// </summary>
	protected schemaUserDataTypesDataAdapterBase (DatabaseConnection dbconnection) :this()
	{
		this.UseConnectionAndTransaction(dbconnection);
	}
		
	protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
	{
		return CommonFactory.CreateDataObjectFactory();
	}
	
	/// <summary>
	/// This class adds no parameters of its own, so the built commands carry only what the base
	/// methods add.
	/// </summary>
	public override int Update(DataSet dataSetUpdate)
	{
		int currentRecordNum=base.Update(dataSetUpdate);
		
		// Built on the first update only; after that the same commands are rebound to the current
		// connection.
		if (AdapterCommands.InsertCommand == null)
		{
			DbConnection.Open();
			
			// Store Procedure strings with specific Name Strings and Return Table Where Clauses
			IDbCommand cmd = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			cmd.CommandText = InsertCommandName;
			// A row sent back by the procedure replaces the DataRow values.
			cmd.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
			AddInsertCommandParameters(cmd);
			AdapterCommands.InsertCommand = cmd;
			
			IDbCommand cmd2 = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			cmd2.CommandText = UpdateCommandName;
			cmd2.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
			AddUpdateCommandParameters(cmd2);
			AdapterCommands.UpdateCommand = cmd2;

			IDbCommand cmd3 = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			cmd3.CommandText = DeleteCommandName;
			AddDeleteCommandParameters(cmd3);
			AdapterCommands.DeleteCommand = cmd3;
		}
		else
		{
			DbConnection.Open();

			// Initalize the default connection
			AdapterCommands.InsertCommand.Connection = (IDbConnection) DbConnection.Connection;
			AdapterCommands.InsertCommand.Transaction = (IDbTransaction) DbConnection.Transaction;
			
			AdapterCommands.UpdateCommand.Connection = (IDbConnection) DbConnection.Connection;
			AdapterCommands.UpdateCommand.Transaction = (IDbTransaction) DbConnection.Transaction;

			AdapterCommands.DeleteCommand.Connection = (IDbConnection) DbConnection.Connection;
			AdapterCommands.DeleteCommand.Transaction = (IDbTransaction) DbConnection.Transaction;
		}
		
		try
		{	
			return currentRecordNum + Adapter.Update(dataSetUpdate);
		}
		finally
		{
			// Closed even on failure, though errors before the try leave the connection open.
			DbConnection.Close();
		}
	}
	
	public override int Fill(DataSet dataSetFill)
	{
		int currentRecordNum=base.Fill(dataSetFill);
		
		IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
		selectCommand.CommandText = SelectAllCommandName;

		return currentRecordNum + LoadFromCommand(dataSetFill, selectCommand);
	}

	public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
	{
		if(queryDefinition==null)
			throw(new ArgumentNullException("queryDefinition"));
	
		IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.Text);
		
		// Empty table name falls back to the view; a null one throws.
		if (queryDefinition.TableName.Length==0)
			queryDefinition.TableName = "viewschemaUserDataTypes";
		
		queryDefinition.BuildCommand(selectCommand);
		return LoadFromCommand(dataSetFill, selectCommand);
	}
	
}
}

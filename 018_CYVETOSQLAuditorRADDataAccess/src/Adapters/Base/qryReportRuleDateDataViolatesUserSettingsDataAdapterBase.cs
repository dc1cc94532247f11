using System;
using System.Data;
using System.Data.OleDb;
using System.Data.SqlClient;
using System.Data.SqlTypes;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using RAD.AppFramework;
using Common = CYVETO.SQLAuditor.RAD.Common;
using DataAccess = CYVETO.SQLAuditor.RAD.DataAccess;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base 
{
	///<summary>
	/// qryReportRuleDateDataViolatesUserSettingsDataAdapterBase Data Class. 
	/// Provides access to the data source.
	/// </summary>
	public abstract class qryReportRuleDateDataViolatesUserSettingsDataAdapterBase : DataAccessObject 
	{
		#region Constructors ********************************************************
		/// <summary>
		/// Preferred - Constructor to provide for the database connection
		/// </summary>
		/// <param name="dbconnection">database connection</param>
		protected qryReportRuleDateDataViolatesUserSettingsDataAdapterBase(DatabaseConnection dbconnection) : this()
		{
			// Runs after the parameterless constructor has set the command names and table
			// mapping, so the connection and transaction passed in replace whatever the default
			// setup chose.
			UseConnectionAndTransaction( dbconnection );
		}
		#endregion
		#region Stored Procedure names **********************************************
		/// <summary>
		/// Select Specific Filter
		/// </summary>
		protected string SelectByCommandName = "gp_qryReportRuleDateDataViolatesUserSettings_SelectBy";
		#endregion
		#region Constructors ********************************************************
		/// <summary>
		/// Provides base initialization which includes setting the table mapping,
		/// define stored procedure names, and create a SqlDataAdapter object.
		/// </summary>
		public qryReportRuleDateDataViolatesUserSettingsDataAdapterBase () 
		{
			
			//Set stored procedure names
			InsertCommandName = "gp_qryReportRuleDateDataViolatesUserSettings_Insert";
			// These names are used only when Update builds its own commands; changing them after
			// the first Update has no effect, because the built commands keep the old text.
			UpdateCommandName = "gp_qryReportRuleDateDataViolatesUserSettings_Update";
			DeleteCommandName = "gp_qryReportRuleDateDataViolatesUserSettings_Delete";
			// Fill appends this procedure's rows after any rows the base Fill already loaded.
			SelectAllCommandName = "gp_qryReportRuleDateDataViolatesUserSettings_SelectAll";
			
			// Rows come back in a table the adapter calls "Table"; this mapping sends them to the
			// dataset table of this name, so the dataset must use exactly this name or the rows
			// land in a new table.
			Adapter.TableMappings.Add("Table","qryReportRuleDateDataViolatesUserSettings");
		}
		#endregion
		#region CreateDataObjectFactory method **************************************
		/// <summary>
		/// Create the data object factory.  Used only with the constructor that 
		/// takes no parameters.
		/// </summary>
		/// <returns></returns>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory() 
		{
			// The factory returned here decides which provider builds every command and parameter
			// in this class.
			return Common.CommonFactory.CreateDataObjectFactory();
		}

		#endregion
		#region AddInsertCommandParameters method ***********************************
		/// <summary>
		/// Adds insert command parameters.
		/// </summary>
		/// <param name="insertCommand"></param>
		protected override void AddInsertCommandParameters( IDbCommand insertCommand ) 
		{
			base.AddInsertCommandParameters(insertCommand);
			// The insert procedure gets no key parameter, only the two name columns, each up to
			// 255 characters.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TableName", "TableName", OleDbType.VarWChar, 255));			
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ColumnName", "ColumnName", OleDbType.VarWChar, 255));			
		}
		#endregion
		#region AddUpdateCommandParameters method ***********************************
		/// <summary>
		/// Adds update command parameters.
		/// </summary>
		/// <param name="updateCommand"></param>
		protected override void AddUpdateCommandParameters( IDbCommand updateCommand ) 
		{
			base.AddUpdateCommandParameters (updateCommand);
			// The update procedure gets no original-value parameter, so it receives only the new
			// TableName and ColumnName values to work out which row is meant.
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TableName", "TableName", OleDbType.VarWChar, 255));			
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ColumnName", "ColumnName", OleDbType.VarWChar, 255));			
		}
		#endregion
		#region AddDeleteCommandParameters method ***********************************
		/// <summary>
		/// Adds delete command parameters.
		/// </summary>
		/// <param name="deleteCommand"></param>
		protected override void AddDeleteCommandParameters( IDbCommand deleteCommand ) 
		{
			// No key parameter is added, so the delete procedure receives only what the base class
			// adds.
			base.AddDeleteCommandParameters (deleteCommand);
		}
		#endregion
		#region Update method *******************************************************
		
		///<summary>
		///	Dataset updated method.  
		///	NOTE: If the Update command of the DataAdapter is not defined then define it to 
		///	executed the stored procedures and map the parameters. Execute this stored 
		///	procedure by calling the update command of the inherited SqlDataAdapter object.
		/// 
		/// LIMITATION: Source Column names and Dataset columns must match the stored
		/// procedures parameters.
		/// 
		/// </summary>
		/// <param name="dataSetUpdate">dataset to be updated</param>
		/// <returns></returns>
		public override int Update(DataSet dataSetUpdate) 
		{
			// call DataAdapter overridden to get IDbCommand objects from StoreProcedureCommands
			int intRecordsAffected = base.Update(dataSetUpdate);
			
			// The commands are built only on the first call; later calls reuse them and just
			// rebind the connection and transaction.
			if (AdapterCommands.InsertCommand == null)
			{
				// Create a connection and set this to all of the Adapter 
				// commands.
				DbConnection.Open();

				//Create Insert Command
				IDbCommand insertCommand = DataObjectFactory.CreateCommand( DbConnection, CommandType.StoredProcedure );
				
				// This is a stored procedure name, not SQL text, because the command type is
				// StoredProcedure.
				insertCommand.CommandText = InsertCommandName;

				// Set the update row source to allow the updated primary key column to be used
				// This will in the 1st column regardless of the column name must be the only scalar output.
				insertCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				
				// Call Add Command Parameters
				AddInsertCommandParameters(insertCommand);
				
				// After this line the check above finds a command, so later calls take the
				// rebinding branch.
				AdapterCommands.InsertCommand = insertCommand;


				//Create Update Command
				IDbCommand updateCommand = DataObjectFactory.CreateCommand( DbConnection, CommandType.StoredProcedure );

				updateCommand.CommandText = UpdateCommandName;

				// Set the update row source to allow the updated primary key column to be used
				// This will in the 1st column regardless of the column name must be the only scalar output.
				updateCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				
				// Call Add Command Parameters
				AddUpdateCommandParameters(updateCommand);
				
				// With FirstReturnedRecord, the first row the procedure returns is copied back
				// into the DataRow; if the procedure returns a row whose columns do not match,
				// those values overwrite the row.
				AdapterCommands.UpdateCommand = updateCommand;


				//Create Delete Command
				IDbCommand deleteCommand = DataObjectFactory.CreateCommand( DbConnection, CommandType.StoredProcedure );
				
				deleteCommand.CommandText = DeleteCommandName;
				
				// Call Add Command Parameters
				AddDeleteCommandParameters(deleteCommand);
				
				// The delete command has no UpdatedRowSource setting, so no values from its result
				// are copied back.
				AdapterCommands.DeleteCommand = deleteCommand;
			}
			else
			{
				// Create a connection and set this to all of the Adapter 
				// commands.
				DbConnection.Open();

				// The connection and transaction are set again on every call because the
				// DatabaseConnection may have started a new transaction since the commands were
				// built.
				AdapterCommands.InsertCommand .Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.InsertCommand.Transaction = (IDbTransaction)DbConnection.Transaction;

				AdapterCommands.UpdateCommand .Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.UpdateCommand.Transaction = (IDbTransaction)DbConnection.Transaction;

				AdapterCommands.DeleteCommand.Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.DeleteCommand.Transaction = (IDbTransaction)DbConnection.Transaction;				
			}
			// Open runs before the try, so if it throws, Close is not called here.
			try 
			{
				// Get Records Affected
				intRecordsAffected += Adapter.Update(dataSetUpdate);
				
				// Return total of records affected
				return intRecordsAffected;
			}
			finally 
			{
				// close the connection
				DbConnection.Close();
			}
		}
		#endregion
		#region Fill methods ********************************************************

		///<summary>
		/// Gets all records from qryReportRuleDateDataViolatesUserSettings 
		///</summary>
		///<param name="dataSetFill">dataset to be filled</param>
		///<returns>records affected</returns>
		public override int Fill(DataSet dataSetFill) 
		{
			// Get the Total number of records returned from the DataAdapter
			int intRecordsAffected = base.Fill(dataSetFill);
			
			// Create command using DataObjectFactory
			IDbCommand selectAllCommand = 
				DataObjectFactory.CreateCommand( DbConnection, CommandType.StoredProcedure);
			
			// Define and Set the stored procedure used to update the Database.
			selectAllCommand.CommandText = SelectAllCommandName;
			
			// Populate the dataset by executing the stored procedures associated 
			// with the SqlDataAdapter.  LoadFromCommand will get the associated
			// stored procedure name to load the data and will append the data 
			// to any previous records loaded.
			// Get Records affected and increment
			intRecordsAffected += LoadFromCommand(dataSetFill, selectAllCommand);

			// Return total records affected
			return intRecordsAffected;
		}


		///<summary>
		///	Fills the dataset based on a query definition object.
		///</summary>
		///<param name="dataSetFill">dataset to be filled</param>
		///<param name="queryDefinition">query definition object</param>
		///<returns>records affected</returns>
		public override int FillByQuery(DataSet dataSetFill, Query queryDefinition) 
		{
			// Make sure the argument is not null.  If it is, we should throw
			// an ArgumentNullException.  Provide the name of the argument so that
			// outside developers can have a good notion of what occurred.
			if (queryDefinition == null)
				throw new ArgumentNullException("queryDefinition");

			// Create command using DataObjectFactory
			IDbCommand queryCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.Text);
		
			// Determine the table name is null.  This provides a default table
			// name based on the adapter active for the user interface call.  
			// The developers are welcome to override this to implement more 
			// complex query logic, however this should be sufficient for most
			// scenarios.
			if (queryDefinition.TableName.Length == 0)
				queryDefinition.TableName = "qryReportRuleDateDataViolatesUserSettings";

			// Build the command with defaults.  The Query definition object
			// will take care of providing the query defintion for us.  We can
			// either override this further, or access the Query object to
			// add parameters as necessary.
			queryDefinition.BuildCommand(queryCommand);

			// Populate the dataset by executing the stored procedures associated 
			// with the SqlDataAdapter.  LoadFromCommand will get the associated
			// stored procedure name to load the data and will append the data 
			// to any previous records loaded.
			// Get Records affected and increment
			
			return LoadFromCommand(dataSetFill, queryCommand);
		}

		#endregion
	}
}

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
	/// tblRuleCategoryDataAdapterBase Data Class. 
	/// Provides access to the data source.
	/// </summary>
	public abstract class tblRuleCategoryDataAdapterBase : DataAccessObject 
	{
		#region Constructors ********************************************************
		/// <summary>
		/// Preferred - Constructor to provide for the database connection
		/// </summary>
		/// <param name="dbconnection">database connection</param>
		protected tblRuleCategoryDataAdapterBase(DatabaseConnection dbconnection) : this()
		{
			// Binds the caller's connection and transaction after this() has set the defaults.
			UseConnectionAndTransaction( dbconnection );
		}
		#endregion
		#region Stored Procedure names **********************************************
		/// <summary>
		/// Select Specific Filter
		/// </summary>
		protected string SelectByCategoryIDCommandName = "gp_tblRuleCategory_SelectByCategoryID";
		#endregion
		#region Constructors ********************************************************
		/// <summary>
		/// Provides base initialization which includes setting the table mapping,
		/// define stored procedure names, and create a SqlDataAdapter object.
		/// </summary>
		public tblRuleCategoryDataAdapterBase () 
		{
			
			//Set stored procedure names
			InsertCommandName = "gp_tblRuleCategory_Insert";
			// Read only when Update first builds its commands.
			UpdateCommandName = "gp_tblRuleCategory_Update";
			DeleteCommandName = "gp_tblRuleCategory_Delete";
			SelectAllCommandName = "gp_tblRuleCategory_SelectAll";
			
			// Rows map to the dataset table tblRuleCategory, while FillByQuery defaults to
			// viewtblRuleCategory.
			Adapter.TableMappings.Add("Table","tblRuleCategory");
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
			// The factory that creates every command and parameter here.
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
			// CategoryID is sent on insert, so the caller supplies the key value.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@CategoryID", "CategoryID",OleDbType.Integer));			
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@CategoryName", "CategoryName", OleDbType.VarWChar, 50));			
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
			// primary key(s).
			// Update the where clause to compare with original values.
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@CategoryIDOriginal", "CategoryID",OleDbType.Integer, DataRowVersion.Original));			
			// The original CategoryID finds the row and the current one is written, so the key
			// itself can change.
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@CategoryID", "CategoryID",OleDbType.Integer));			
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@CategoryName", "CategoryName", OleDbType.VarWChar, 50));			
		}
		#endregion
		#region AddDeleteCommandParameters method ***********************************
		/// <summary>
		/// Adds delete command parameters.
		/// </summary>
		/// <param name="deleteCommand"></param>
		protected override void AddDeleteCommandParameters( IDbCommand deleteCommand ) 
		{
			// Delete finds the row by CategoryID only.
			base.AddDeleteCommandParameters (deleteCommand);
			// primary key(s)
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@CategoryID", "CategoryID",OleDbType.Integer));			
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
			
			// The commands are created on the first Update and then reused.
			if (AdapterCommands.InsertCommand == null)
			{
				// Create a connection and set this to all of the Adapter 
				// commands.
				DbConnection.Open();

				//Create Insert Command
				IDbCommand insertCommand = DataObjectFactory.CreateCommand( DbConnection, CommandType.StoredProcedure );
				
				insertCommand.CommandText = InsertCommandName;

				// Set the update row source to allow the updated primary key column to be used
				// This will in the 1st column regardless of the column name must be the only scalar output.
				insertCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				
				// Call Add Command Parameters
				AddInsertCommandParameters(insertCommand);
				
				AdapterCommands.InsertCommand = insertCommand;


				//Create Update Command
				IDbCommand updateCommand = DataObjectFactory.CreateCommand( DbConnection, CommandType.StoredProcedure );

				updateCommand.CommandText = UpdateCommandName;

				// Set the update row source to allow the updated primary key column to be used
				// This will in the 1st column regardless of the column name must be the only scalar output.
				updateCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				
				// Call Add Command Parameters
				AddUpdateCommandParameters(updateCommand);
				
				AdapterCommands.UpdateCommand = updateCommand;


				//Create Delete Command
				IDbCommand deleteCommand = DataObjectFactory.CreateCommand( DbConnection, CommandType.StoredProcedure );
				
				deleteCommand.CommandText = DeleteCommandName;
				
				// Call Add Command Parameters
				AddDeleteCommandParameters(deleteCommand);
				
				// Setting this makes later calls take the rebinding branch instead.
				AdapterCommands.DeleteCommand = deleteCommand;
			}
			else
			{
				// Create a connection and set this to all of the Adapter 
				// commands.
				DbConnection.Open();

				// Rebinds the cached commands so each call uses the current connection and
				// transaction.
				AdapterCommands.InsertCommand .Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.InsertCommand.Transaction = (IDbTransaction)DbConnection.Transaction;

				AdapterCommands.UpdateCommand .Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.UpdateCommand.Transaction = (IDbTransaction)DbConnection.Transaction;

				AdapterCommands.DeleteCommand.Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.DeleteCommand.Transaction = (IDbTransaction)DbConnection.Transaction;				
			}
			// Open is outside the try, so a failed Open skips the Close.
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
		/// Gets all records from tblRuleCategory 
		///</summary>
		///<param name="dataSetFill">dataset to be filled</param>
		///<returns>records affected</returns>
		public override int Fill(DataSet dataSetFill) 
		{
			// Get the Total number of records returned from the DataAdapter
			int intRecordsAffected = base.Fill(dataSetFill);
			
			// Create command using DataObjectFactory
			IDbCommand categoryCommand = 
				DataObjectFactory.CreateCommand( DbConnection, CommandType.StoredProcedure);
			
			// Define and Set the stored procedure used to update the Database.
			categoryCommand.CommandText = SelectAllCommandName;
			
			// Populate the dataset by executing the stored procedures associated 
			// with the SqlDataAdapter.  LoadFromCommand will get the associated
			// stored procedure name to load the data and will append the data 
			// to any previous records loaded.
			// Get Records affected and increment
			intRecordsAffected += LoadFromCommand(dataSetFill, categoryCommand);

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
				queryDefinition.TableName = "viewtblRuleCategory";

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

		/// <summary>
		/// Gets all records in tblRuleCategory based on selected filters
		/// </summary>
		/// <param name="dataSetFill">dataset to be filled</param>
		/// <param name="CategoryID">filter column</param>
		/// <returns>records affected</returns>
		public int FillByCategoryID(DataSet dataSetFill, int CategoryID) 
		{
			// Create command using DataObjectFactory
			IDbCommand categoryCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			
			// Define and Set the stored procedure used to update the Database.
			categoryCommand.CommandText = SelectByCategoryIDCommandName;
			
			// Add Command Parameters

				categoryCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@CategoryID",OleDbType.Integer, CategoryID));
			
			// Populate the dataset by executing the stored procedures associated 
			// with the SqlDataAdapter.  LoadFromCommand will get the associated
			// stored procedure name to load the data and will append the data 
			// to any previous records loaded.
			return LoadFromCommand(dataSetFill, categoryCommand);
		}
		#endregion
	}
}

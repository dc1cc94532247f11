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
	/// tblRuleExceptDataAdapterBase Data Class. 
	/// Provides access to the data source.
	/// </summary>
	public abstract class tblRuleExceptDataAdapterBase : DataAccessObject 
	{
		#region Constructors ********************************************************
		/// <summary>
		/// Preferred - Constructor to provide for the database connection
		/// </summary>
		/// <param name="dbconnection">database connection</param>
		protected tblRuleExceptDataAdapterBase(DatabaseConnection dbconnection) : this()
		{
			// Binds the shared connection and transaction after this() has set up the names and
			// mapping.
			UseConnectionAndTransaction( dbconnection );
		}
		#endregion
		#region Stored Procedure names **********************************************
		/// <summary>
		/// Select Specific Filter
		/// </summary>
		protected string SelectByExceptIDCommandName = "gp_tblRuleExcept_SelectByExceptID";
		#endregion
		#region Constructors ********************************************************
		/// <summary>
		/// Provides base initialization which includes setting the table mapping,
		/// define stored procedure names, and create a SqlDataAdapter object.
		/// </summary>
		public tblRuleExceptDataAdapterBase () 
		{
			
			//Set stored procedure names
			InsertCommandName = "gp_tblRuleExcept_Insert";
			// These names are read only when the commands are first built; later changes are not
			// picked up.
			UpdateCommandName = "gp_tblRuleExcept_Update";
			DeleteCommandName = "gp_tblRuleExcept_Delete";
			SelectAllCommandName = "gp_tblRuleExcept_SelectAll";
			
			// Results map to the dataset table named tblRuleExcept, but FillByQuery defaults to
			// viewtblRuleExcept as its source.
			Adapter.TableMappings.Add("Table","tblRuleExcept");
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
			// All commands and parameters come from the common factory.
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
			// ExceptID is a text key of up to 50 characters that the caller supplies; longer
			// values do not fit the declared size.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ExceptID", "ExceptID", OleDbType.VarWChar, 50));			
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@RuleID", "RuleID", OleDbType.VarWChar, 50));			
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectID", "ObjectID",OleDbType.Integer));			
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
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ExceptIDOriginal", "ExceptID", OleDbType.VarWChar, 50, DataRowVersion.Original));			
			// The original ExceptID finds the row and the current one is written, so an update can
			// rename the key.
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ExceptID", "ExceptID", OleDbType.VarWChar, 50));			
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@RuleID", "RuleID", OleDbType.VarWChar, 50));			
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectID", "ObjectID",OleDbType.Integer));			
		}
		#endregion
		#region AddDeleteCommandParameters method ***********************************
		/// <summary>
		/// Adds delete command parameters.
		/// </summary>
		/// <param name="deleteCommand"></param>
		protected override void AddDeleteCommandParameters( IDbCommand deleteCommand ) 
		{
			// Delete matches only on ExceptID.
			base.AddDeleteCommandParameters (deleteCommand);
			// primary key(s)
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ExceptID", "ExceptID", OleDbType.VarWChar, 50));			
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
			
			// The commands are built once and then cached; any parameter change needs a new
			// adapter.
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
				
				// Setting this means later calls skip the builder and take the rebinding branch.
				AdapterCommands.DeleteCommand = deleteCommand;
			}
			else
			{
				// Create a connection and set this to all of the Adapter 
				// commands.
				DbConnection.Open();

				// Rebinds to the connection's current transaction so that each Update runs inside
				// it.
				AdapterCommands.InsertCommand .Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.InsertCommand.Transaction = (IDbTransaction)DbConnection.Transaction;

				AdapterCommands.UpdateCommand .Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.UpdateCommand.Transaction = (IDbTransaction)DbConnection.Transaction;

				AdapterCommands.DeleteCommand.Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.DeleteCommand.Transaction = (IDbTransaction)DbConnection.Transaction;				
			}
			// Open happens before the try, so a failed Open is not followed by Close.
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
		/// Gets all records from tblRuleExcept 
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
				queryDefinition.TableName = "viewtblRuleExcept";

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
		/// Gets all records in tblRuleExcept based on selected filters
		/// </summary>
		/// <param name="dataSetFill">dataset to be filled</param>
		/// <param name="ExceptID">filter column</param>
		/// <returns>records affected</returns>
		public int FillByExceptID(DataSet dataSetFill, string ExceptID) 
		{
			// Create command using DataObjectFactory
			IDbCommand selectByExceptIDCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			
			// Define and Set the stored procedure used to update the Database.
			selectByExceptIDCommand.CommandText = SelectByExceptIDCommandName;
			
			// Add Command Parameters

				selectByExceptIDCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ExceptID",OleDbType.VarWChar, 50, ExceptID));
			
			// Populate the dataset by executing the stored procedures associated 
			// with the SqlDataAdapter.  LoadFromCommand will get the associated
			// stored procedure name to load the data and will append the data 
			// to any previous records loaded.
			return LoadFromCommand(dataSetFill, selectByExceptIDCommand);
		}
		#endregion
	}
}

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
	/// viewtblMenuDataAdapterBase Data Class. 
	/// Provides access to the data source.
	/// </summary>
	public abstract class viewtblMenuDataAdapterBase : DataAccessObject 
	{
		#region Constructors ********************************************************
		/// <summary>
		/// Preferred - Constructor to provide for the database connection
		/// </summary>
		/// <param name="dbconnection">database connection</param>
		protected viewtblMenuDataAdapterBase(DatabaseConnection dbconnection) : this()
		{
			// Runs after this() has set the procedure names and mapping, so it only binds the
			// shared connection and transaction.
			UseConnectionAndTransaction( dbconnection );
		}
		#endregion
		#region Stored Procedure names **********************************************
		/// <summary>
		/// Select Specific Filter
		/// </summary>
		protected string SelectByMenuIDCommandName = "gp_viewtblMenu_SelectByMenuID";
		#endregion
		#region Constructors ********************************************************
		/// <summary>
		/// Provides base initialization which includes setting the table mapping,
		/// define stored procedure names, and create a SqlDataAdapter object.
		/// </summary>
		public viewtblMenuDataAdapterBase () 
		{
			
			//Set stored procedure names
			InsertCommandName = "gp_viewtblMenu_Insert";
			// These names are read only when Update first builds its commands; later changes are
			// ignored.
			UpdateCommandName = "gp_viewtblMenu_Update";
			DeleteCommandName = "gp_viewtblMenu_Delete";
			// Fill calls this procedure and appends its rows to any the base Fill returned.
			SelectAllCommandName = "gp_viewtblMenu_SelectAll";
			
			// Result rows go into the dataset table named viewtblMenu; a dataset whose table has
			// another name gets a new table instead.
			Adapter.TableMappings.Add("Table","viewtblMenu");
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
			// Every command and parameter this adapter creates comes from this factory.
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
			// MenuID is sent on insert, so the caller supplies the key and the procedure does not
			// generate it.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@MenuID", "MenuID",OleDbType.Integer));			
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@MenuName", "MenuName", OleDbType.VarWChar, 255));			
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Category", "Category", OleDbType.VarWChar, 50));			
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ParentMenuID", "ParentMenuID",OleDbType.Integer));			
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Level", "Level",OleDbType.Integer));			
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@URL", "URL", OleDbType.VarWChar, 255));			
			// No size is given for Description, unlike the other text columns, so its length is
			// left to the provider.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Description", "Description", OleDbType.VarWChar));			
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ImageListIndex", "ImageListIndex",OleDbType.Integer));			
			// LastSelected is sent as a Boolean, so the DataColumn must hold values that convert
			// to bool.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@LastSelected", "LastSelected",OleDbType.Boolean));			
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
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@MenuIDOriginal", "MenuID",OleDbType.Integer, DataRowVersion.Original));			
			// Sending both the original and the current MenuID lets the procedure change a row's
			// key: it finds the row by the original value and writes the new one.
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@MenuID", "MenuID",OleDbType.Integer));			
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@MenuName", "MenuName", OleDbType.VarWChar, 255));			
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Category", "Category", OleDbType.VarWChar, 50));			
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ParentMenuID", "ParentMenuID",OleDbType.Integer));			
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Level", "Level",OleDbType.Integer));			
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@URL", "URL", OleDbType.VarWChar, 255));			
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Description", "Description", OleDbType.VarWChar));			
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ImageListIndex", "ImageListIndex",OleDbType.Integer));			
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@LastSelected", "LastSelected",OleDbType.Boolean));			
		}
		#endregion
		#region AddDeleteCommandParameters method ***********************************
		/// <summary>
		/// Adds delete command parameters.
		/// </summary>
		/// <param name="deleteCommand"></param>
		protected override void AddDeleteCommandParameters( IDbCommand deleteCommand ) 
		{
			// Delete finds the row by MenuID alone; no other column is checked.
			base.AddDeleteCommandParameters (deleteCommand);
			// primary key(s)
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@MenuID", "MenuID",OleDbType.Integer));			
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
			
			// Commands are built and cached on the first Update; later calls reuse them.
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
				
				// Once set, this stops the builder branch from running on later calls.
				AdapterCommands.DeleteCommand = deleteCommand;
			}
			else
			{
				// Create a connection and set this to all of the Adapter 
				// commands.
				DbConnection.Open();

				// The cached commands are pointed at the current connection and transaction each
				// time, so a transaction begun since the last call is used.
				AdapterCommands.InsertCommand .Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.InsertCommand.Transaction = (IDbTransaction)DbConnection.Transaction;

				AdapterCommands.UpdateCommand .Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.UpdateCommand.Transaction = (IDbTransaction)DbConnection.Transaction;

				AdapterCommands.DeleteCommand.Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.DeleteCommand.Transaction = (IDbTransaction)DbConnection.Transaction;				
			}
			// Open is outside the try, so a failed Open leaves nothing for the finally to close.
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
		/// Gets all records from viewtblMenu 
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
				queryDefinition.TableName = "viewtblMenu";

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
		/// Gets all records in viewtblMenu based on selected filters
		/// </summary>
		/// <param name="dataSetFill">dataset to be filled</param>
		/// <param name="MenuID">filter column</param>
		/// <returns>records affected</returns>
		public int FillByMenuID(DataSet dataSetFill, int MenuID) 
		{
			// Create command using DataObjectFactory
			IDbCommand selectByMenuIDCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			
			// Define and Set the stored procedure used to update the Database.
			selectByMenuIDCommand.CommandText = SelectByMenuIDCommandName;
			
			// Add Command Parameters

				selectByMenuIDCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@MenuID",OleDbType.Integer, MenuID));
			
			// Populate the dataset by executing the stored procedures associated 
			// with the SqlDataAdapter.  LoadFromCommand will get the associated
			// stored procedure name to load the data and will append the data 
			// to any previous records loaded.
			return LoadFromCommand(dataSetFill, selectByMenuIDCommand);
		}
		#endregion
	}
}

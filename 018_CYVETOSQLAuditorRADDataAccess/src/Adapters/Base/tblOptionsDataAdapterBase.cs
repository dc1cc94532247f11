using System;
using System.Data;
using System.Data.OleDb;
using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
	/// <summary>
	/// Automatically generated strongly type Data Access Objects (DataAdapters)
	/// This file contains the Adapters that have all the base specific routines.
	/// 
	/// DataAdapters are a low generic Data access patterns for working with data.
	/// Modifications to this file will be lost after your code is regenerated.
	/// In most cases you should use the companion object "tblOptionsDataAdapter" located in
	/// "tblOptionsDataAdapter.cs".
	/// 
	/// Please use code access security to limit the creation of this component in applications
	/// </summary>
	public abstract class tblOptionsDataAdapterBase : DataAccessObject
	{  // base class

		/// <summary>
		/// Stored procedure behind FillByOptionID.
		/// </summary>
		protected string SelectByOptionIDCommandName = "gp_tblOptions_SelectByOptionID";

		//the class is marked abstract, cannot be instantiated

		protected tblOptionsDataAdapterBase(DatabaseConnection dbconnection) : this()
		{
			// Runs after the parameterless constructor has set the procedure names and mapping.
			UseConnectionAndTransaction(dbconnection);
		}

		/// <summary>
		/// OptionID is a text key of up to 50 characters, not a number; all procedures use that
		/// size.
		/// </summary>
		public tblOptionsDataAdapterBase() 
		{
			//set the Insert, Update, Delete, and SelectAll commands
			this.InsertCommandName = "gp_tblOptions_Insert";
			this.UpdateCommandName = "gp_tblOptions_Update";
			this.DeleteCommandName = "gp_tblOptions_Delete";
			this.SelectAllCommandName = "gp_tblOptions_SelectAll";

			//Asssign the default table to "tblOptions"
			this.Adapter.TableMappings.Add("Table", "tblOptions");
		}

		/// <summary>
		/// All commands and parameters of this adapter come from this factory.
		/// </summary>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			//a specific factory can be used to customize the creation of parameters and Data Access Objects
			return CYVETO.SQLAuditor.RAD.Common.CommonFactory.CreateDataObjectFactory();
		}

		#region Add Insert, Update, Delete Commands
		/// <summary>
		/// The caller supplies OptionID; the procedure does not generate it.
		/// </summary>
		protected override void AddInsertCommandParameters(IDbCommand insertCommand)
		{
			//inherit generic parameters
			base.AddInsertCommandParameters(insertCommand);

			// add the parameters.  the parameters can have specific names without a source column name, look in 
			// the stored procedure for the name of the parameter and the type
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@OptionID", "OptionID", OleDbType.VarWChar, 50));
			// No size is given for OptionValue, so its length is left to the factory and the
			// provider.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@OptionValue", "OptionValue", OleDbType.VarWChar));
		}

		/// <summary>
		/// Sending the original OptionID lets a renamed option still find its old row.
		/// </summary>
		protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
		{
			//inherit generic parameters
			base.AddUpdateCommandParameters(updateCommand);

			//note the Original data row values include the field name converted into a valid parameter name separated to differentiate between the default
			// 		and original values
			//the new values are assigned "as is" (field name)

			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@OptionIDOriginal", "OptionID", OleDbType.VarWChar, 50, DataRowVersion.Original));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@OptionID", "OptionID", OleDbType.VarWChar, 50));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@OptionValue", "OptionValue", OleDbType.VarWChar));
		}

		/// <summary>
		/// Only OptionID identifies the row to delete.
		/// </summary>
		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
		{
			//inherit generic parameters
			base.AddDeleteCommandParameters(deleteCommand);

			// add the parameters.  the parameters can have specific names without a source column name, look in 
			// the stored procedure for the name of the parameter and the type

			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@OptionID", "OptionID", OleDbType.VarWChar, 50));
		}
		#endregion

		#region Update() and Fill() Methods
		/// <summary>
		/// Commands are built once and reused, rebound each call to the current connection and
		/// transaction.
		/// </summary>
		public override int Update(DataSet dataSetUpdate)
		{
			//implements the base update to apply the insert, update, and delete
			int returnValue = base.Update (dataSetUpdate);

			//create the update commands when needed

			if (AdapterCommands.InsertCommand == null)
			{
				//open a database connection
				DbConnection.Open();

				//create the insert command
				IDbCommand insertCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				insertCommand.CommandText = this.InsertCommandName;
				// Columns in the first returned row are copied back into the inserted DataRow.
				insertCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord; //fields with auto-inc values will be updated

				AddInsertCommandParameters(insertCommand);
				
				// After this assignment InsertCommand is non-null, so later calls take the rebind
				// branch.
				AdapterCommands.InsertCommand = insertCommand;

				//create the update command
				IDbCommand updateCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				updateCommand.CommandText = this.UpdateCommandName;
				// The first returned row overwrites matching columns of the updated DataRow.
				updateCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord; //fields with auto-upd values will be updated

				AddUpdateCommandParameters(updateCommand);
				
				AdapterCommands.UpdateCommand = updateCommand;

				//create the delete command
				IDbCommand deleteCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				deleteCommand.CommandText = this.DeleteCommandName;

				AddDeleteCommandParameters(deleteCommand);
				
				AdapterCommands.DeleteCommand = deleteCommand;				
			}
			else
			{
				//open a database connection
				DbConnection.Open();

				//adjust the associated connections
				AdapterCommands.InsertCommand.Connection = DbConnection.Connection;
				// Cached commands must follow the current connection and transaction.
				AdapterCommands.InsertCommand.Transaction = DbConnection.Transaction;

				AdapterCommands.UpdateCommand.Connection = DbConnection.Connection;
				AdapterCommands.UpdateCommand.Transaction = DbConnection.Transaction;

				AdapterCommands.DeleteCommand.Connection = DbConnection.Connection;
				AdapterCommands.DeleteCommand.Transaction = DbConnection.Transaction;
			}

			// Close runs in finally only once this block is reached.
			try
			{
				return returnValue + this.Adapter.Update(dataSetUpdate);
			}
			finally
			{
				//close the database
				DbConnection.Close();
			}
		}

		/// <summary>
		/// Returns the base count plus the rows from the select-all procedure.
		/// </summary>
		public override int Fill(DataSet dataSetFill)
		{
			//implements the base fill to do base operations
			int returnValue = base.Fill (dataSetFill);

			//fills from the select all
			IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			selectCommand.CommandText = this.SelectAllCommandName;

			//load the command, add the RAD.AppFramework rows to the dataset
			return returnValue + LoadFromCommand(dataSetFill, selectCommand);
		}

		/// <summary>
		/// The default table name here is viewtblOptions, while Fill and the mapping use
		/// tblOptions, so rows from a query without a TableName go into a different DataTable.
		/// </summary>
		public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			//a query must be passed
			if (queryDefinition == null)
				throw new ArgumentNullException("queryDefinition");

			//query associated with this connection
			IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.Text);

			//a TableName must be assigned
			if (queryDefinition.TableName.Length == 0)
				queryDefinition.TableName = "viewtblOptions";

			//takes the definition and assigns the query and parameters
			queryDefinition.BuildCommand(selectCommand);

			//return the number of rows added
			return LoadFromCommand(dataSetFill, selectCommand);
		}

		/// <summary>
		/// Returns the rows loaded for OptionID; 0 when no option has that key.
		/// </summary>
		public int FillByOptionID(DataSet dataSetFill, string OptionID)
		{
			//Execute the stored procedure SelectByOptionID

			//fills from a specific SELECT procedure
			IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			selectCommand.CommandText = this.SelectByOptionIDCommandName;

			// Parameters
			selectCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@OptionID", OleDbType.VarWChar, 50, OptionID));

			//load the command, add the RAD.AppFramework rows to the dataset
			return LoadFromCommand(dataSetFill, selectCommand);
		}

		#endregion
	}
}

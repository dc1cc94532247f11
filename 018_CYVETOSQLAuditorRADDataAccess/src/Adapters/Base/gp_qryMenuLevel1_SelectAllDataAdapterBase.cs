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
	/// In most cases you should use the companion object "gp_qryMenuLevel1_SelectAllDataAdapter" located in
	/// "gp_qryMenuLevel1_SelectAllDataAdapter.cs".
	/// 
	/// Please use code access security to limit the creation of this component in applications
	/// </summary>
	public abstract class gp_qryMenuLevel1_SelectAllDataAdapterBase : DataAccessObject
	{  // base class

		/// <summary>
		/// Stored procedure behind FillByMenuID; the name must match the procedure in the database
		/// exactly.
		/// </summary>
		protected string SelectByMenuIDCommandName = "gp_gp_qryMenuLevel1_SelectAll_SelectByMenuID";

		//the class is marked abstract, cannot be instantiated

		protected gp_qryMenuLevel1_SelectAllDataAdapterBase(DatabaseConnection dbconnection) : this()
		{
			// Runs after the parameterless constructor has set the command names and table
			// mapping.
			UseConnectionAndTransaction(dbconnection);
		}

		/// <summary>
		/// Command names are stored procedure names that Update and Fill build their commands from.
		/// </summary>
		public gp_qryMenuLevel1_SelectAllDataAdapterBase() 
		{
			//set the Insert, Update, Delete, and SelectAll commands
			this.InsertCommandName = "gp_gp_qryMenuLevel1_SelectAll_Insert";
			this.UpdateCommandName = "gp_gp_qryMenuLevel1_SelectAll_Update";
			this.DeleteCommandName = "gp_gp_qryMenuLevel1_SelectAll_Delete";
			this.SelectAllCommandName = "gp_gp_qryMenuLevel1_SelectAll_SelectAll";

			//Asssign the default table to "gp_qryMenuLevel1_SelectAll"
			this.Adapter.TableMappings.Add("Table", "gp_qryMenuLevel1_SelectAll");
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
		/// Parameter order and names must match the insert procedure. MenuID is sent as a value, so
		/// the caller supplies the key.
		/// </summary>
		protected override void AddInsertCommandParameters(IDbCommand insertCommand)
		{
			//inherit generic parameters
			base.AddInsertCommandParameters(insertCommand);

			// add the parameters.  the parameters can have specific names without a source column name, look in 
			// the stored procedure for the name of the parameter and the type
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@MenuID", "MenuID", OleDbType.Integer));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@MenuName", "MenuName", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Category", "Category", OleDbType.VarWChar, 50));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ParentMenuID", "ParentMenuID", OleDbType.Integer));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Level", "Level", OleDbType.Integer));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@URL", "URL", OleDbType.VarWChar, 255));
			// No size is given for Description, unlike the other text fields, so its length is
			// left to the factory and the provider.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Description", "Description", OleDbType.VarWChar));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ImageListIndex", "ImageListIndex", OleDbType.Integer));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@LastSelected", "LastSelected", OleDbType.Boolean));
		}

		/// <summary>
		/// MenuID is sent both as its original and as its new value, so a changed key still finds
		/// the old row.
		/// </summary>
		protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
		{
			//inherit generic parameters
			base.AddUpdateCommandParameters(updateCommand);

			//note the Original data row values include the field name converted into a valid parameter name separated to differentiate between the default
			// 		and original values
			//the new values are assigned "as is" (field name)

			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@MenuIDOriginal", "MenuID", OleDbType.Integer, DataRowVersion.Original));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@MenuID", "MenuID", OleDbType.Integer));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@MenuName", "MenuName", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Category", "Category", OleDbType.VarWChar, 50));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ParentMenuID", "ParentMenuID", OleDbType.Integer));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Level", "Level", OleDbType.Integer));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@URL", "URL", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Description", "Description", OleDbType.VarWChar));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ImageListIndex", "ImageListIndex", OleDbType.Integer));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@LastSelected", "LastSelected", OleDbType.Boolean));
		}

		/// <summary>
		/// Only MenuID identifies the row to delete.
		/// </summary>
		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
		{
			//inherit generic parameters
			base.AddDeleteCommandParameters(deleteCommand);

			// add the parameters.  the parameters can have specific names without a source column name, look in 
			// the stored procedure for the name of the parameter and the type

			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@MenuID", "MenuID", OleDbType.Integer));
		}
		#endregion

		#region Update() and Fill() Methods
		/// <summary>
		/// Commands are built on the first call and reused afterwards, rebound each time to the
		/// current connection and transaction. Returns the base count plus the rows the adapter
		/// changed.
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
				// Without rebinding, cached commands would keep an old connection or miss the
				// current transaction.
				AdapterCommands.InsertCommand.Transaction = DbConnection.Transaction;

				AdapterCommands.UpdateCommand.Connection = DbConnection.Connection;
				AdapterCommands.UpdateCommand.Transaction = DbConnection.Transaction;

				AdapterCommands.DeleteCommand.Connection = DbConnection.Connection;
				AdapterCommands.DeleteCommand.Transaction = DbConnection.Transaction;
			}

			// Close runs in finally only once this block is reached; failures before it leave the
			// connection open.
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
		/// Text query from the Query object; null throws, and an empty TableName gets the adapter's
		/// default table.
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
				queryDefinition.TableName = "gp_qryMenuLevel1_SelectAll";

			//takes the definition and assigns the query and parameters
			queryDefinition.BuildCommand(selectCommand);

			//return the number of rows added
			return LoadFromCommand(dataSetFill, selectCommand);
		}

		/// <summary>
		/// Returns the rows loaded for MenuID; 0 when it matches nothing.
		/// </summary>
		public int FillByMenuID(DataSet dataSetFill, int MenuID)
		{
			//Execute the stored procedure SelectByMenuID

			//fills from a specific SELECT procedure
			IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			selectCommand.CommandText = this.SelectByMenuIDCommandName;

			// Parameters
			selectCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@MenuID", OleDbType.Integer, MenuID));

			//load the command, add the RAD.AppFramework rows to the dataset
			return LoadFromCommand(dataSetFill, selectCommand);
		}

		#endregion
	}
}

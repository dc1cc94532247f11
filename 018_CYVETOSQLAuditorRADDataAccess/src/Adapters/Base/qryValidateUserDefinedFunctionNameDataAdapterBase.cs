namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
	using global::RAD.AppFramework.Data;
	using global::RAD.AppFramework.QueryObjects;
	using System;
	using System.Data;
	using System.Data.Common;
	using System.Data.OleDb;
	using System.Data.SqlClient;

	#region qryValidateUserDefinedFunctionNameDataAdapterBase
	///<summary>
	///The base data adapter class for the qryValidateUserDefinedFunctionName object.
	///</summary>
	public abstract class qryValidateUserDefinedFunctionNameDataAdapterBase : DataAccessObject
	{
		#region Private Class Member Declarations
		#endregion
			
		#region Constructors
		///<summary>
		///Protected Constructor to initialize the non-static values.
		///</summary>
		protected qryValidateUserDefinedFunctionNameDataAdapterBase(DatabaseConnection dbconnection) : this()
		{
				// Runs after the default constructor, so the command names and table mapping are
				// set before the connection and transaction are attached.
				this.UseConnectionAndTransaction(dbconnection);
		}

		///<summary>
		///Name of the select-by stored procedure
		///</summary>
		protected string SelectByCommandName = "gp_qryValidateUserDefinedFunctionName_SelectBy";

		///<summary>
		///Default Constructor.
		///</summary>
		public qryValidateUserDefinedFunctionNameDataAdapterBase() : base()
		{

			// These procedure names must match the database; Update builds its commands from them
			// on first use.
			this.InsertCommandName = "gp_qryValidateUserDefinedFunctionName_Insert";
			this.UpdateCommandName = "gp_qryValidateUserDefinedFunctionName_Update";
			this.DeleteCommandName = "gp_qryValidateUserDefinedFunctionName_Delete";
			this.SelectAllCommandName = "gp_qryValidateUserDefinedFunctionName_SelectAll";
			// Filled rows go into the "qryValidateUserDefinedFunctionName" table, and Update reads
			// its changes from there.
			this.Adapter.TableMappings.Add("Table", "qryValidateUserDefinedFunctionName");
		}
		#endregion
			
		#region Method to Create the IDataObjectFactory
		///<summary>
		///The factory for data object creation.
		///</summary>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return Common.CommonFactory.CreateDataObjectFactory();
		}
		#endregion
		#region Methods to Add the Command Parameters
		///<summary>
		///Adds parameters to the command object created when calling the
		///InsertCommand
		///on the DataAdapter.
		///</summary>
		protected override void AddInsertCommandParameters(IDbCommand insertCommand)
		{
			base.AddInsertCommandParameters(insertCommand);
			// Insert and update send the same two values, and no original-version key is added, so
			// the update procedure gets only current values.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Summary", "Summary", OleDbType.VarWChar, 255));
		}

		///<summary>
		///Adds parameters to the command object created when calling the 
		///UpdateCommand
		///on the DataAdapter.
		///</summary>
		protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
		{
			base.AddUpdateCommandParameters(updateCommand);
			// Only current values are sent; if Name changes, the procedure sees just the new Name.
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Summary", "Summary", OleDbType.VarWChar, 255));
		}

		///<summary>
		///Adds parameters to the command object created when calling the 
		///DeleteCommand
		///on the DataAdapter.
		///</summary>
		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
		{
			// Adds no parameters of its own, so the delete procedure gets only what the base class
			// supplies.
			base.AddDeleteCommandParameters(deleteCommand);
		}

		#endregion

		#region Method to Perform the Update	
		///<summary>
		///Updates the underlying datasource, based on the RowState of each DataRow in the
		///DataTable contained in the recieved DataSet.
		///</summary>
		public override int Update(DataSet dataSetUpdate)
		{
			int index;
			// The base class count is part of the value returned.
			index = base.Update(dataSetUpdate);
			// Commands are built once; a null InsertCommand is taken to mean none of the three
			// exist yet.
			if (this.AdapterCommands.InsertCommand == null)
			{
				this.DbConnection.Open();
				// Call method to create sql objects
				IDbCommand insertCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
				insertCommand.CommandText = this.InsertCommandName;
				// The first returned record is written back into the row after the insert.
				insertCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				this.AddInsertCommandParameters(insertCommand);
				this.AdapterCommands.InsertCommand = insertCommand;
				IDbCommand updateCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
				updateCommand.CommandText = this.UpdateCommandName;
				updateCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				this.AddUpdateCommandParameters(updateCommand);
				this.AdapterCommands.UpdateCommand = updateCommand;
				IDbCommand deleteCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
				deleteCommand.CommandText = this.DeleteCommandName;
				this.AddDeleteCommandParameters(deleteCommand);
				this.AdapterCommands.DeleteCommand = deleteCommand;
			}
			else
			{
				// Reused commands are bound again to the current connection and transaction before
				// running.
				this.DbConnection.Open();
				this.AdapterCommands.InsertCommand.Connection = this.DbConnection.Connection;
				this.AdapterCommands.InsertCommand.Transaction = this.DbConnection.Transaction;
				this.AdapterCommands.UpdateCommand.Connection = this.DbConnection.Connection;
				this.AdapterCommands.UpdateCommand.Transaction = this.DbConnection.Transaction;
				this.AdapterCommands.DeleteCommand.Connection = this.DbConnection.Connection;
				this.AdapterCommands.DeleteCommand.Transaction = this.DbConnection.Transaction;
			}
			// The connection closes whether or not the update throws.
			try
			{
				// Perform the update
				return index + this.Adapter.Update(dataSetUpdate);
			} 
			finally 
			{								
				this.DbConnection.Close();
			}		
		}	
		#endregion

		#region Methods to Fill the DataSet
		///<summary>
		///Creates the DataCommand for the SelectAll 
		///Then fills the recieved DataSet with a DataTable containing all the records in the table.
		///and returns an integer value indicating the number of rows in the DataTable.
		///</summary>
		public override int Fill(DataSet dataSetFill)
		{
			int index;
			// The base class count is added to the rows loaded by SelectAll.
			index = base.Fill(dataSetFill);
			IDbCommand comm = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
			comm.CommandText = this.SelectAllCommandName;
			return index + this.LoadFromCommand(dataSetFill, comm);
		}	

		///<summary>
		///Creates the DataCommand for the parameterized Query
		///Then fills the recieved DataSet with a DataTable containing all the records in the table.
		///and returns an integer value indicating the number of rows in the DataTable.
		///</summary>
		public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			// A definition is required to build the query text.
			if(queryDefinition == null)
			{
				throw new System.ArgumentNullException("queryDefinition");
			}
			IDbCommand comm = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.Text);
			// An empty table name falls back to "qryValidateUserDefinedFunctionName"; the caller's
			// definition is changed in place.
			if(queryDefinition.TableName.Length == 0)
			{
				queryDefinition.TableName = "qryValidateUserDefinedFunctionName";
			}
			// Fills in the SQL text and parameters, so the command runs as text and not as a
			// procedure.
			queryDefinition.BuildCommand(comm);
			return this.LoadFromCommand(dataSetFill, comm);
		}	
		#endregion
	}
	#endregion
}

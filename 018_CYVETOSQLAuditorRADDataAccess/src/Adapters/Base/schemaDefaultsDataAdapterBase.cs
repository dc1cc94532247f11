namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
	using global::RAD.AppFramework.Data;
	using global::RAD.AppFramework.QueryObjects;
	using System;
	using System.Data;
	using System.Data.Common;
	using System.Data.OleDb;
	using System.Data.SqlClient;

	#region schemaDefaultsDataAdapterBase
	///<summary>
	///The base data adapter class for the schemaDefaults object.
	///</summary>
	public abstract class schemaDefaultsDataAdapterBase : DataAccessObject
	{
		#region Private Class Member Declarations
		#endregion
			
		#region Constructors
		///<summary>
		///Protected Constructor to initialize the non-static values.
		///</summary>
		protected schemaDefaultsDataAdapterBase(DatabaseConnection dbconnection) : this()
		{
				// Runs after the default constructor has set the command names and table mapping,
				// so those are in place before the shared connection and transaction are attached.
				this.UseConnectionAndTransaction(dbconnection);
		}

		///<summary>
		///Select by name and owner
		///</summary>
		protected string SelectByNameAndOwnerCommandName = "gp_schemaDefaults_SelectByNameAndOwner";

		///<summary>
		///Default Constructor.
		///</summary>
		public schemaDefaultsDataAdapterBase() : base()
		{

			// These stored procedure names must match the database; Update builds its insert,
			// update and delete commands from them on first use.
			this.InsertCommandName = "gp_schemaDefaults_Insert";
			this.UpdateCommandName = "gp_schemaDefaults_Update";
			this.DeleteCommandName = "gp_schemaDefaults_Delete";
			this.SelectAllCommandName = "gp_schemaDefaults_SelectAll";
			// Maps the adapter's default result table to "schemaDefaults", so filled rows land in
			// that table and Update reads its changes from it.
			this.Adapter.TableMappings.Add("Table", "schemaDefaults");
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
			// Source columns named here must match the DataTable columns, because the adapter
			// reads each row's value through them; the size 255 bounds the value sent.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Owner", "Owner", OleDbType.VarWChar, 255));
			// No size is given for the timestamp or for SQLScript, so their length is left to the
			// factory's defaults.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@CreateDate", "CreateDate", OleDbType.DBTimeStamp));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Text", "Text", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@SQLScript", "SQLScript", OleDbType.VarWChar));
		}

		///<summary>
		///Adds parameters to the command object created when calling the 
		///UpdateCommand
		///on the DataAdapter.
		///</summary>
		protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
		{
			base.AddUpdateCommandParameters(updateCommand);
			// The Original row version sends the key as it was loaded, so the procedure can find
			// the row even when Name or Owner was changed; removing it would point the update at
			// the new, not yet stored key.
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@NameOriginal", "Name", OleDbType.VarWChar, 255, DataRowVersion.Original));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 255));
			// Same pairing as Name: the original Owner finds the row, the current Owner is the new
			// value.
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@OwnerOriginal", "Owner", OleDbType.VarWChar, 255, DataRowVersion.Original));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Owner", "Owner", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@CreateDate", "CreateDate", OleDbType.DBTimeStamp));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Text", "Text", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@SQLScript", "SQLScript", OleDbType.VarWChar));
		}

		///<summary>
		///Adds parameters to the command object created when calling the 
		///DeleteCommand
		///on the DataAdapter.
		///</summary>
		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
		{
			base.AddDeleteCommandParameters(deleteCommand);
			// Name and Owner together identify the row to delete; only these two are sent.
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 255));
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Owner", "Owner", OleDbType.VarWChar, 255));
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
			// The base class result is added to this adapter's own count in the return value.
			index = base.Update(dataSetUpdate);
			// The commands are built only on the first call; InsertCommand being null is taken to
			// mean none of the three exist yet.
			if (this.AdapterCommands.InsertCommand == null)
			{
				// The connection is opened before the commands are created and stays open until
				// the finally block closes it.
				this.DbConnection.Open();
				// Call method to create sql objects
				IDbCommand insertCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
				insertCommand.CommandText = this.InsertCommandName;
				// FirstReturnedRecord copies the first row the procedure returns back into the
				// DataRow, so values set by the database show up in the DataSet after the save.
				insertCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				this.AddInsertCommandParameters(insertCommand);
				this.AdapterCommands.InsertCommand = insertCommand;
				IDbCommand updateCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
				updateCommand.CommandText = this.UpdateCommandName;
				// Same write-back as for insert; the delete command below takes no such setting.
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
				// Later calls reuse the commands but rebind them, since the shared connection and
				// transaction may have changed since they were built.
				this.DbConnection.Open();
				this.AdapterCommands.InsertCommand.Connection = this.DbConnection.Connection;
				this.AdapterCommands.InsertCommand.Transaction = this.DbConnection.Transaction;
				this.AdapterCommands.UpdateCommand.Connection = this.DbConnection.Connection;
				this.AdapterCommands.UpdateCommand.Transaction = this.DbConnection.Transaction;
				this.AdapterCommands.DeleteCommand.Connection = this.DbConnection.Connection;
				this.AdapterCommands.DeleteCommand.Transaction = this.DbConnection.Transaction;
			}
			// The connection is closed even when a row fails and Update throws.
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
			index = base.Fill(dataSetFill);
			// A new command is built on every call, so it always uses the current connection.
			IDbCommand comm = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
			comm.CommandText = this.SelectAllCommandName;
			// The base class count is added to the rows loaded from the SelectAll procedure.
			return index + this.LoadFromCommand(dataSetFill, comm);
		}	

		///<summary>
		///Creates the DataCommand for the parameterized Query
		///Then fills the recieved DataSet with a DataTable containing all the records in the table.
		///and returns an integer value indicating the number of rows in the DataTable.
		///</summary>
		public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			// Fails early, since the query cannot be built without a definition.
			if(queryDefinition == null)
			{
				throw new System.ArgumentNullException("queryDefinition");
			}
			IDbCommand comm = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.Text);
			// When no table name is given, the query runs against "viewschemaDefaults" and not the
			// base table; the caller's definition object is changed in place.
			if(queryDefinition.TableName.Length == 0)
			{
				queryDefinition.TableName = "viewschemaDefaults";
			}
			// The query object writes its SQL text and parameters into the command, which is why
			// it is run as CommandType.Text.
			queryDefinition.BuildCommand(comm);
			return this.LoadFromCommand(dataSetFill, comm);		
		}	
				
		///<summary>
		///Creates the DataCommand for the SelectByName and Owner
		///Then fills the recieved DataSet with a DataTable containing the results of the query
		///and returns an integer value indicating the number of rows in the DataTable.
		///</summary>
		public int FillByNameAndOwner(DataSet dataSetFill, string Name, string Owner)
		{
			IDbCommand comm = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
			comm.CommandText = this.SelectByNameAndOwnerCommandName;
			// Name and Owner are sent as values with a size of 255; a longer value is bounded by
			// that size.
			comm.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Name", OleDbType.VarWChar, 255, Name));
			comm.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Owner", OleDbType.VarWChar, 255, Owner));
			return this.LoadFromCommand(dataSetFill, comm);
		}
		#endregion
	}
	#endregion
}

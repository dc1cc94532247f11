/*
 * Loads and saves trigger metadata rows (owner, name, target object, creation date,
 * insert/update/delete flags, type and script) through a DataSet. The constructors record
 * stored-procedure names for insert, update, delete and select-all and map the adapter's "Table"
 * result to the schemaTriggers DataTable. Three parameter builders bind row columns to procedure
 * parameters. Update uses them to create the write commands once, then reuses those commands with
 * the connection and transaction current at each call. Reads go through three paths: select-all, a
 * Query-built text command against viewschemaTriggers, and a procedure keyed on TriggerOwner and
 * TriggerName. Each path returns the number of rows loaded.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
	#region Generated Code

	using System;
	using System.Data;
	using System.Data.OleDb;
	using System.Data.SqlClient;
	using System.Data.Common;

	using global::RAD.AppFramework.Data;
	using global::RAD.AppFramework.QueryObjects;
	
	using CYVETO.SQLAuditor.RAD.Common;
	
	public abstract class schemaTriggersDataAdapterBase : DataAccessObject
	{
		/// <summary>
		/// The constructor chain sets the names and mapping before the passed connection is taken
		/// over.
		/// </summary>
		protected schemaTriggersDataAdapterBase(DatabaseConnection dbconnection) : this()
		{
			UseConnectionAndTransaction(dbconnection);
		}
		
		#region Member Variables
		/// <summary>
		/// Protected, so a derived class can point the keyed lookup at another procedure.
		/// </summary>
		protected string SelectByTriggerOwnerAndTriggerNameCommandName = "gp_schemaTriggers_SelectByTriggerOwnerAndTriggerName";
		#endregion

		//Constructor
		public schemaTriggersDataAdapterBase () 
		{
			InsertCommandName = "gp_schemaTriggers_Insert";
			UpdateCommandName = "gp_schemaTriggers_Update";
			DeleteCommandName = "gp_schemaTriggers_Delete";
			SelectAllCommandName = "gp_schemaTriggers_SelectAll";
			// Rows read back land in, and updates are taken from, the DataSet table named
			// schemaTriggers.
			this.Adapter.TableMappings.Add("Table","schemaTriggers");
		}

		protected override DatabaseAccessObjectFactory CreateDataObjectFactory ()
		{
			return CommonFactory.CreateDataObjectFactory();
		}

		#region InsertCommandParameters
		protected override void AddInsertCommandParameters(IDbCommand insertCommand)
		{
			base.AddInsertCommandParameters(insertCommand);
			// The name columns are VarWChar with a size of 255; CreateDate uses DBTimeStamp, and
			// the three action flags use Boolean.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TriggerOwner","TriggerOwner", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TriggerName","TriggerName", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TriggerFor","TriggerFor", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TriggerForOwner","TriggerForOwner", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TriggerForName","TriggerForName", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@CreateDate","CreateDate", OleDbType.DBTimeStamp));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Insert","Insert", OleDbType.Boolean));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Update","Update", OleDbType.Boolean));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Delete","Delete", OleDbType.Boolean));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Type","Type", OleDbType.VarWChar, 255));
			// SQLScript is added without a size argument, unlike the other text columns.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@SQLScript","SQLScript", OleDbType.VarWChar));
		}
		#endregion

		#region UpdateCommandParameters
		protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
		{
			base.AddUpdateCommandParameters(updateCommand);
			// The Original-suffixed key parameters are built with DataRowVersion.Original, so they
			// carry the row's values from before the edit. The unsuffixed ones carry the new
			// values. A row whose owner or name was changed can therefore still be found by its
			// old key.
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TriggerOwnerOriginal","TriggerOwner", OleDbType.VarWChar, 255, DataRowVersion.Original));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TriggerOwner","TriggerOwner", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TriggerNameOriginal","TriggerName", OleDbType.VarWChar, 255, DataRowVersion.Original));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TriggerName","TriggerName", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TriggerFor","TriggerFor", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TriggerForOwner","TriggerForOwner", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TriggerForName","TriggerForName", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@CreateDate","CreateDate", OleDbType.DBTimeStamp));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Insert","Insert", OleDbType.Boolean));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Update","Update", OleDbType.Boolean));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Delete","Delete", OleDbType.Boolean));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Type","Type", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@SQLScript","SQLScript", OleDbType.VarWChar));
		}
		#endregion
		#region DeleteCommandParameters
		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
		{
			base.AddDeleteCommandParameters(deleteCommand);
			// A row to delete is identified only by TriggerOwner and TriggerName. These use the
			// row's default version, not Original.
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TriggerOwner","TriggerOwner", OleDbType.VarWChar, 255));
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TriggerName","TriggerName", OleDbType.VarWChar, 255));
		}
		#endregion

		#region Update
		/// <summary>
		/// Overridden 
		/// </summary>
		/// <param name="dataSetUpdate">The DataSet to be updated</param>
		public override int Update (DataSet dataSetUpdate)
		{
			// Adds the base class's count to what Adapter.Update reports below.
			int affectedRows = base.Update (dataSetUpdate);

			// The first call creates all three commands. After that InsertCommand is no longer
			// null, and the else branch reuses them.
			if (this.AdapterCommands.InsertCommand == null)
			{
				DbConnection.Open();
				IDbCommand cmdInsert = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				cmdInsert.CommandText = this.InsertCommandName;
				// Values the procedure returns in its first row are copied back into the inserted
				// or updated DataRow.
				cmdInsert.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddInsertCommandParameters(cmdInsert);
				this.AdapterCommands.InsertCommand = cmdInsert;
				IDbCommand cmdUpdate = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				cmdUpdate.CommandText = this.UpdateCommandName;
				cmdUpdate.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddUpdateCommandParameters(cmdUpdate);
				this.AdapterCommands.UpdateCommand = cmdUpdate;
				IDbCommand cmdDelete = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				cmdDelete.CommandText = this.DeleteCommandName;
				// The delete command keeps the default UpdatedRowSource, unlike insert and update.
				AddDeleteCommandParameters(cmdDelete);
				this.AdapterCommands.DeleteCommand = cmdDelete;
			}
			else
			{
				// Use the connections from the base class
				DbConnection.Open();
				// Reattaches each cached command to the connection and transaction DbConnection
				// holds now, so a save inside a caller's transaction runs in that transaction.
				this.AdapterCommands.InsertCommand.Connection = (IDbConnection) DbConnection.Connection;
				this.AdapterCommands.InsertCommand.Transaction = (IDbTransaction) DbConnection.Transaction;
				this.AdapterCommands.UpdateCommand.Connection = (IDbConnection) DbConnection.Connection;
				this.AdapterCommands.UpdateCommand.Transaction = (IDbTransaction) DbConnection.Transaction;
				this.AdapterCommands.DeleteCommand.Connection = (IDbConnection) DbConnection.Connection;
				this.AdapterCommands.DeleteCommand.Transaction = (IDbTransaction) DbConnection.Transaction;
			}
			try
			{
				// Writes the Added, Modified and Deleted rows of the mapped table through the
				// three commands.
				return affectedRows + this.Adapter.Update(dataSetUpdate);
			}
			finally
			{
				// The connection is closed whether or not the save succeeded.
				DbConnection.Close();
			}
		}
		#endregion

		#region FillAll
		/// <summary>
		/// Returns all rows
		/// </summary>
		/// <returns>The number of rows loaded</returns>
		public override int Fill(DataSet dataSetFill)
		{
			// For example, base.Fill returning 0 and the procedure returning 12 rows gives 12.
			int result = base.Fill(dataSetFill);
			IDbCommand cmdSelect = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			cmdSelect.CommandText = this.SelectAllCommandName;
			return result + LoadFromCommand(dataSetFill, cmdSelect);
		}
		#endregion

		#region FillByQuery
		/// <summary>
		/// Rows filtered by a Query
		/// </summary>
		/// <param name="queryDefinition">Query object with a valid TableName property and other Query parameters to define the query to run</param>
		/// <returns>The number of rows loaded</returns>
		public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			// Only a null Query is rejected here. A null TableName would fail on the Length check
			// below.
			if (queryDefinition == null)
			{
				throw new ArgumentNullException("queryDefinition");
			}
			IDbCommand cmdSelect = DataObjectFactory.CreateCommand(DbConnection, CommandType.Text);
			// The default names the view viewschemaTriggers, not the table, and is written into
			// the caller's Query object.
			if (queryDefinition.TableName.Length == 0) {queryDefinition.TableName = "viewschemaTriggers";}
			queryDefinition.BuildCommand(cmdSelect);
			return LoadFromCommand(dataSetFill, cmdSelect);
		}
		#endregion

		#region FillByTriggerOwnerAndTriggerName
		/// <summary>
		/// Return row identified by TriggerOwner, TriggerName 
		/// </summary>
		/// <returns>The number of rows loaded</returns>
		public int FillByTriggerOwnerAndTriggerName (DataSet dataSetFill, string TriggerOwner, string TriggerName)
		{
			// Unlike Fill, this does not add a base-class count; only rows from this procedure are
			// counted.
			IDbCommand cmdSelect = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			cmdSelect.CommandText = this.SelectByTriggerOwnerAndTriggerNameCommandName;
			// The caller's values are passed directly as VarWChar values of size 255; a null
			// argument is handed to the factory unchanged.
			cmdSelect.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TriggerOwner", System.Data.OleDb.OleDbType.VarWChar, 255, TriggerOwner));
			cmdSelect.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TriggerName", System.Data.OleDb.OleDbType.VarWChar, 255, TriggerName));
			return LoadFromCommand(dataSetFill, cmdSelect);
		}
		#endregion
	}
	#endregion
}

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
	using global::RAD.AppFramework.Data;
	using global::RAD.AppFramework.QueryObjects;
	using System;
	using System.Data;
	using System.Data.Common;
	using System.Data.OleDb;
	using System.Data.SqlClient;

	#region qryScriptRuleDataHasEmptyStringInsteadOfNullDataAdapterBase
	///<summary>
	///The base data adapter class for the qryScriptRuleDataHasEmptyStringInsteadOfNull object.
	///</summary>
	public abstract class qryScriptRuleDataHasEmptyStringInsteadOfNullDataAdapterBase : DataAccessObject
	{
		/// <summary>
		/// Each instance has its own command; its Connection is set from the current row's command
		/// just before it runs.
		/// </summary>
		private IDbCommand m_GetIdentityCommand;



		#region Private Class Member Declarations
		#endregion
			
		#region Constructors
		///<summary>
		///Protected Constructor to initialize the non-static values.
		///</summary>
		protected qryScriptRuleDataHasEmptyStringInsteadOfNullDataAdapterBase(DatabaseConnection dbconnection) : this()
		{
				// Runs after the default constructor, so the identity command and the RowUpdated
				// handler are in place before the connection is attached.
				this.UseConnectionAndTransaction(dbconnection);
		}

		///<summary>
		///Select by report item ID
		///</summary>
		protected string SelectByReportItemIDCommandName = "gp_qryScriptRuleDataHasEmptyStringInsteadOfNull_SelectByReportItemID";

		///<summary>
		///Default Constructor.
		///</summary>
		public qryScriptRuleDataHasEmptyStringInsteadOfNullDataAdapterBase() : base()
		{

			this.InsertCommandName = "gp_qryScriptRuleDataHasEmptyStringInsteadOfNull_Insert";
			this.UpdateCommandName = "gp_qryScriptRuleDataHasEmptyStringInsteadOfNull_Update";
			this.DeleteCommandName = "gp_qryScriptRuleDataHasEmptyStringInsteadOfNull_Delete";
			this.SelectAllCommandName = "gp_qryScriptRuleDataHasEmptyStringInsteadOfNull_SelectAll";
			this.Adapter.TableMappings.Add("Table", "qryScriptRuleDataHasEmptyStringInsteadOfNull");
			// @@IDENTITY returns the last identity value made on the connection in any scope, so a
			// trigger that inserts elsewhere could change what it reads.
			m_GetIdentityCommand = this.DataObjectFactory.CreateCommand(CommandType.Text);
			m_GetIdentityCommand.CommandText = "SELECT @@IDENTITY";
			// Hooks the handler that writes the new key back into the row after each insert.
			this.RowUpdated += new RowUpdatedEventHandler(this.Adapter_RowUpdated);
		}
		private void Adapter_RowUpdated(object sender, System.Data.Common.RowUpdatedEventArgs e)
		{
			// Runs only for an insert that went through with no error; updates and deletes get no
			// key read.
			if (e.Status == UpdateStatus.Continue & e.StatementType == StatementType.Insert)
			{
				
				// The query must run on the same connection as the insert, because @@IDENTITY is
				// per connection; it joins the insert's transaction as well.
				m_GetIdentityCommand.Connection = e.Command.Connection;
				m_GetIdentityCommand.Transaction = e.Command.Transaction;
				// The scalar is read as text and parsed as int, so a null result or a value
				// outside the int range throws here.
				e.Row["ReportItemID"]= int.Parse(m_GetIdentityCommand.ExecuteScalar().ToString());
				// Marks the row unchanged after the key is written, so the new ReportItemID is not
				// seen as a pending edit.
				e.Row.AcceptChanges();
			}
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
			// ReportItemID is sent on insert as well, though the handler overwrites it in the row
			// with the identity read afterward.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReportItemID", "ReportItemID", OleDbType.Integer));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TableName", "TableName", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ColumnName", "ColumnName", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Summary", "Summary", OleDbType.VarWChar));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@RuleID", "RuleID", OleDbType.VarWChar, 50));
		}

		///<summary>
		///Adds parameters to the command object created when calling the 
		///UpdateCommand
		///on the DataAdapter.
		///</summary>
		protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
		{
			base.AddUpdateCommandParameters(updateCommand);
			// The original ReportItemID finds the row even if the key in the DataSet was changed.
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReportItemIDOriginal", "ReportItemID", OleDbType.Integer, DataRowVersion.Original));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReportItemID", "ReportItemID", OleDbType.Integer));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TableName", "TableName", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ColumnName", "ColumnName", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Summary", "Summary", OleDbType.VarWChar));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@RuleID", "RuleID", OleDbType.VarWChar, 50));
		}

		///<summary>
		///Adds parameters to the command object created when calling the 
		///DeleteCommand
		///on the DataAdapter.
		///</summary>
		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
		{
			base.AddDeleteCommandParameters(deleteCommand);
			// ReportItemID alone identifies the row to delete.
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReportItemID", "ReportItemID", OleDbType.Integer));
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
			// The base class count is added to the returned total.
			index = base.Update(dataSetUpdate);
			// Commands are built once, keyed on InsertCommand being null.
			if (this.AdapterCommands.InsertCommand == null)
			{
				this.DbConnection.Open();
				// Call method to create sql objects
				IDbCommand insertCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
				insertCommand.CommandText = this.InsertCommandName;
				// The first returned record is written back into the row; the RowUpdated handler
				// then sets ReportItemID.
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
				// Reused commands are bound again to the current connection and transaction.
				this.DbConnection.Open();
				this.AdapterCommands.InsertCommand.Connection = this.DbConnection.Connection;
				this.AdapterCommands.InsertCommand.Transaction = this.DbConnection.Transaction;
				this.AdapterCommands.UpdateCommand.Connection = this.DbConnection.Connection;
				this.AdapterCommands.UpdateCommand.Transaction = this.DbConnection.Transaction;
				this.AdapterCommands.DeleteCommand.Connection = this.DbConnection.Connection;
				this.AdapterCommands.DeleteCommand.Transaction = this.DbConnection.Transaction;
			}
			// The connection closes even when a row fails.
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
			// A definition is required to build the query.
			if(queryDefinition == null)
			{
				throw new System.ArgumentNullException("queryDefinition");
			}
			IDbCommand comm = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.Text);
			// An empty table name falls back to the query's own name; the caller's definition is
			// changed in place.
			if(queryDefinition.TableName.Length == 0)
			{
				queryDefinition.TableName = "qryScriptRuleDataHasEmptyStringInsteadOfNull";
			}
			// Writes the SQL text and parameters into the command.
			queryDefinition.BuildCommand(comm);
			return this.LoadFromCommand(dataSetFill, comm);
		}	
				
		///<summary>
		///Creates the DataCommand for the SelectByReportItemID
		///Then fills the recieved DataSet with a DataTable containing the results of the query
		///and returns an integer value indicating the number of rows in the DataTable.
		///</summary>
		public int FillByReportItemID(DataSet dataSetFill, int ReportItemID)
		{
			IDbCommand comm = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
			comm.CommandText = this.SelectByReportItemIDCommandName;
			// ReportItemID is passed by value as an integer parameter.
			comm.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@ReportItemID", OleDbType.Integer, ReportItemID));
			return this.LoadFromCommand(dataSetFill, comm);
		}
		#endregion
	}
	#endregion
}

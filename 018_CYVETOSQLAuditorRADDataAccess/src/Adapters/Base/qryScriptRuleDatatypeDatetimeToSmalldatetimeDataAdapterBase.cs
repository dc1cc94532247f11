/*
 * Maps the qryScriptRuleDatatypeDatetimeToSmalldatetime data set table to its insert, update,
 * delete and select procedures, keyed on an integer ReportItemID. Beyond the usual adapter steps,
 * it listens to RowUpdated. After each successful insert, it asks for the last identity value on
 * the same connection and transaction and writes that number into the row's ReportItemID. The
 * write commands are built on the first Update and rebound to the current connection on each later
 * one, and the connection is closed when the adapter finishes. Fill, FillByQuery and
 * FillByReportItemID read rows through LoadFromCommand.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Data.OleDb;

using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;

using CYVETO.SQLAuditor.RAD.Common;


namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
	public abstract class qryScriptRuleDatatypeDatetimeToSmalldatetimeDataAdapterBase : DataAccessObject
	{
		/// <summary>
		/// Parametered Constructor that allows you to specify a Connection Context.
		/// </summary>
		protected qryScriptRuleDatatypeDatetimeToSmalldatetimeDataAdapterBase(DatabaseConnection dbconnection) : this() 
		{
			// this() runs first, so the identity command and the RowUpdated subscription are in
			// place before the caller's connection and transaction are adopted.
			UseConnectionAndTransaction(dbconnection); 
		}

		/// <summary>
		/// Read by FillByReportItemID to name its procedure.
		/// </summary>
		protected string SelectByReportItemIDCommandName	= "gp_qryScriptRuleDatatypeDatetimeToSmalldatetime_SelectByReportItemID";
		/// <summary>
		/// Each instance has its own command, created when its constructor runs.
		/// </summary>
		IDbCommand m_GetIdentityCommand;

		#region Constructor
        
		/// <summary>
		/// Default Constructor
		/// </summary>
		public qryScriptRuleDatatypeDatetimeToSmalldatetimeDataAdapterBase() 
		{ 
			// Inserts
			InsertCommandName = "gp_qryScriptRuleDatatypeDatetimeToSmalldatetime_Insert";
			// Updates
			UpdateCommandName  = "gp_qryScriptRuleDatatypeDatetimeToSmalldatetime_Update";
			// Deletes
			DeleteCommandName  = "gp_qryScriptRuleDatatypeDatetimeToSmalldatetime_Delete";
			// SelectAll
			SelectAllCommandName = "gp_qryScriptRuleDatatypeDatetimeToSmalldatetime_SelectAll";
			//Adapter mapping (it tells the database table we want to work with)
			Adapter.TableMappings.Add("Table", "qryScriptRuleDatatypeDatetimeToSmalldatetime");

			m_GetIdentityCommand = DataObjectFactory.CreateCommand(CommandType.Text);
			// @@IDENTITY yields the last identity value generated on the connection it runs on,
			// which is why the handler runs it on the insert's own connection.
			m_GetIdentityCommand.CommandText = "SELECT @@IDENTITY";
			// Each row the adapter writes raises RowUpdated, and the event reaches
			// Adapter_RowUpdated.
			RowUpdated += new RowUpdatedEventHandler(this.Adapter_RowUpdated);
		}
		#endregion

		private void Adapter_RowUpdated(object sender, System.Data.Common.RowUpdatedEventArgs e)
		{
			// Only inserts that succeeded are handled; updates, deletes and rows with an error or
			// skip status are left alone.
			if (e.Status == UpdateStatus.Continue && e.StatementType == StatementType.Insert)
			{
				// Borrowing the insert's connection and transaction puts the identity query in the
				// same session and transaction as the insert it follows.
				m_GetIdentityCommand.Connection = e.Command.Connection;
				m_GetIdentityCommand.Transaction = e.Command.Transaction;
				// The scalar is turned into text and parsed, so if the insert produced identity
				// 42, ReportItemID becomes 42; a result that does not parse as an int makes
				// int.Parse throw.
				e.Row["ReportItemID"] = int.Parse(m_GetIdentityCommand.ExecuteScalar().ToString());
				// Writing ReportItemID marks the row as modified, and AcceptChanges returns it to
				// unchanged so the new key is not later sent as an update.
				e.Row.AcceptChanges();
			}
		}

		protected override DatabaseAccessObjectFactory CreateDataObjectFactory() 
		{
			// Returns the factory from CommonFactory that each command and parameter here is built
			// with.
			return CommonFactory.CreateDataObjectFactory();
		}

		protected override void AddInsertCommandParameters(IDbCommand  insertCommand) 
		{
			base.AddInsertCommandParameters (insertCommand);
			
			// Set the parameters on the insert command
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReportItemID", "ReportItemID", OleDbType.Integer));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TableName", "TableName", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ColumnName", "ColumnName", OleDbType.VarWChar));
			// ReportItemID is also sent on insert, before the identity value replaces it in the
			// row; TableName is 255 wide, RuleID is 50 and ColumnName has no size.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@RuleID", "RuleID", OleDbType.VarWChar, 50));
		}

		protected override void AddUpdateCommandParameters(IDbCommand updateCommand) 
		{
			base.AddUpdateCommandParameters (updateCommand);
			
			// Set the parameters on the update command
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReportItemIDOriginal", "ReportItemID", OleDbType.Integer, DataRowVersion.Original));
			// Original and current ReportItemID are both sent, so a changed key reaches the
			// procedure in both its old and new forms.
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReportItemID", "ReportItemID", OleDbType.Integer));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TableName", "TableName", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ColumnName", "ColumnName", OleDbType.VarWChar));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@RuleID", "RuleID", OleDbType.VarWChar, 50));
		}

		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand) 
		{
			base.AddDeleteCommandParameters (deleteCommand);
			// The delete command binds only ReportItemID.
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReportItemID", "ReportItemID", OleDbType.Integer));
		}

		public override int Update(DataSet dataSetUpdate) 
		{
			// The result is base.Update's count plus the rows the adapter applies.
			int returnInt = base.Update (dataSetUpdate);
			
			// A null InsertCommand marks the first Update, when all three write commands are
			// created and cached together.
			if (AdapterCommands.InsertCommand == null) 
			{
				DbConnection.Open();

				IDbCommand insertCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				insertCommand.CommandText = InsertCommandName;
				insertCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddInsertCommandParameters(insertCommand);
				AdapterCommands.InsertCommand = insertCommand;
	
				IDbCommand updateCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				updateCommand.CommandText = UpdateCommandName;
				updateCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddUpdateCommandParameters(updateCommand);
				AdapterCommands.UpdateCommand = updateCommand;
	
				IDbCommand deleteCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				deleteCommand.CommandText = DeleteCommandName;
				AddDeleteCommandParameters(deleteCommand);
				AdapterCommands.DeleteCommand = deleteCommand;
			}
			else 
			{
				// Later calls reattach the cached commands to the connection and transaction now
				// held by DbConnection.
				DbConnection.Open();
				AdapterCommands.InsertCommand.Connection = DbConnection.Connection;
				AdapterCommands.InsertCommand.Transaction = DbConnection.Transaction;

				AdapterCommands.UpdateCommand.Connection = DbConnection.Connection;
				AdapterCommands.UpdateCommand.Transaction = DbConnection.Transaction;

				AdapterCommands.DeleteCommand.Connection = DbConnection.Connection;
				AdapterCommands.DeleteCommand.Transaction = DbConnection.Transaction;
			}
			
			// RowUpdated fires inside this call, so the identity query runs while the connection
			// opened above is still open; finally closes it afterwards.
			try	{ return returnInt + Adapter.Update (dataSetUpdate); }
			finally { DbConnection.Close(); }
		}
	
		public override int Fill(DataSet dataSetFill) 
		{
			// Adds the SelectAll procedure's loaded count to base.Fill's.
			int returnInt = base.Fill (dataSetFill);

			IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			selectCommand.CommandText = SelectAllCommandName;

			return returnInt + LoadFromCommand(dataSetFill, selectCommand);
		}

		public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			if (queryDefinition == null)
				throw new ArgumentNullException("queryDefinition");

			IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.Text);
			// An empty TableName on the caller's query is overwritten with the mapped table name.
			if (queryDefinition.TableName.Length == 0)
				queryDefinition.TableName = "qryScriptRuleDatatypeDatetimeToSmalldatetime";
			queryDefinition.BuildCommand(selectCommand);
			return LoadFromCommand(dataSetFill, selectCommand);
		}

		public int FillByReportItemID(DataSet dataSetFill, int ReportItemID)
		{
			IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			selectCommand.CommandText = SelectByReportItemIDCommandName;
			// ReportItemID goes in as an integer value on a new command for each call.
			selectCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReportItemID", OleDbType.Integer, ReportItemID));
			return LoadFromCommand(dataSetFill, selectCommand);
		}
	}
}

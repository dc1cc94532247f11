/*
 * Maps the qryScriptRuleRowguidColumnHasIndex data set table, whose rows carry a TableName and a
 * ColumnName, to its insert, update, delete and select procedures. Insert and update each send
 * both columns from the row's current values. Delete gets only what the base method adds. Update
 * creates the three commands on its first call and reuses them afterwards with the current
 * connection and transaction, closing the connection when the adapter is done. Rows are read
 * through Fill, which loads every row, or FillByQuery, which uses a query built at run time.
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
	public abstract class qryScriptRuleRowguidColumnHasIndexDataAdapterBase : DataAccessObject
	{
		/// <summary>
		/// Parametered Constructor that allows you to specify a Connection Context.
		/// </summary>
		protected qryScriptRuleRowguidColumnHasIndexDataAdapterBase(DatabaseConnection dbconnection) : this() 
		{
			// this() has already set the procedure names and table mapping by the time the
			// caller's connection and transaction are taken on.
			UseConnectionAndTransaction(dbconnection); 
		}

		protected string SelectByCommandName	= "gp_qryScriptRuleRowguidColumnHasIndex_SelectBy"; 

		#region Constructor
        
		/// <summary>
		/// Default Constructor
		/// </summary>
		public qryScriptRuleRowguidColumnHasIndexDataAdapterBase() 
		{ 
			// Inserts
			InsertCommandName = "gp_qryScriptRuleRowguidColumnHasIndex_Insert";
			// Updates
			UpdateCommandName  = "gp_qryScriptRuleRowguidColumnHasIndex_Update";
			// Deletes
			DeleteCommandName  = "gp_qryScriptRuleRowguidColumnHasIndex_Delete";
			// SelectAll
			SelectAllCommandName = "gp_qryScriptRuleRowguidColumnHasIndex_SelectAll";
			//Adapter mapping (it tells the database table we want to work with)
			Adapter.TableMappings.Add("Table", "qryScriptRuleRowguidColumnHasIndex");
		}
		#endregion

		protected override DatabaseAccessObjectFactory CreateDataObjectFactory() 
		{
			// Supplies the factory from CommonFactory that the DataObjectFactory calls here rely
			// on.
			return CommonFactory.CreateDataObjectFactory();
		}

		protected override void AddInsertCommandParameters(IDbCommand  insertCommand) 
		{
			base.AddInsertCommandParameters (insertCommand);
			
			// Set the parameters on the insert command
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TableName", "TableName", OleDbType.VarWChar, 255));
			// Both columns are 255 wide characters, taken from the row's current values.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ColumnName", "ColumnName", OleDbType.VarWChar, 255));
		}

		protected override void AddUpdateCommandParameters(IDbCommand updateCommand) 
		{
			base.AddUpdateCommandParameters (updateCommand);
			
			// Set the parameters on the update command
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TableName", "TableName", OleDbType.VarWChar, 255));
			// The update command binds no original-version parameter; both values come from the
			// row as edited.
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ColumnName", "ColumnName", OleDbType.VarWChar, 255));
		}

		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand) 
		{
			// Only what the base method adds goes on the delete command; no column from the row is
			// bound here.
			base.AddDeleteCommandParameters (deleteCommand);
		}

		public override int Update(DataSet dataSetUpdate) 
		{
			// Returns base.Update's count plus the rows Adapter.Update applies, so 1 and 2 give 3.
			int returnInt = base.Update (dataSetUpdate);
			
			// The three commands are created as a set on the first call, so InsertCommand alone
			// shows whether they exist.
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
				// Reused commands are reattached to DbConnection's present connection and
				// transaction before they run.
				DbConnection.Open();
				AdapterCommands.InsertCommand.Connection = DbConnection.Connection;
				AdapterCommands.InsertCommand.Transaction = DbConnection.Transaction;

				AdapterCommands.UpdateCommand.Connection = DbConnection.Connection;
				AdapterCommands.UpdateCommand.Transaction = DbConnection.Transaction;

				AdapterCommands.DeleteCommand.Connection = DbConnection.Connection;
				AdapterCommands.DeleteCommand.Transaction = DbConnection.Transaction;
			}
			
			// finally closes the connection whether the adapter finishes or throws.
			try	{ return returnInt + Adapter.Update (dataSetUpdate); }
			finally { DbConnection.Close(); }
		}
	
		public override int Fill(DataSet dataSetFill) 
		{
			int returnInt = base.Fill (dataSetFill);

			// A new SelectAll command is made on each call, and its loaded count is added to
			// base.Fill's.
			IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			selectCommand.CommandText = SelectAllCommandName;

			return returnInt + LoadFromCommand(dataSetFill, selectCommand);
		}

		public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			if (queryDefinition == null)
				throw new ArgumentNullException("queryDefinition");

			IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.Text);
			// If the caller's query has an empty TableName, it is set to the mapped table, which
			// changes that Query object.
			if (queryDefinition.TableName.Length == 0)
				queryDefinition.TableName = "qryScriptRuleRowguidColumnHasIndex";
			queryDefinition.BuildCommand(selectCommand);
			return LoadFromCommand(dataSetFill, selectCommand);
		}

	}
}

/*
 * Reads and writes rows of qryScriptRuleObjectNameHasSpace through stored procedures whose names
 * are set in the constructor, with Fill and FillByQuery for reads and Update for writes. Update
 * creates its insert, update and delete commands once, on the first call. Later calls rebind those
 * commands to the current connection and transaction before the adapter saves the DataSet and the
 * connection is closed. The insert and update commands bind the same four columns, and the delete
 * command adds nothing beyond what the base class supplies.
 */
using System;
using System.Data;
using System.Data.OleDb;
using System.Data.SqlClient;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
	public abstract class qryScriptRuleObjectNameHasSpaceDataAdapterBase: DataAccessObject
	{
		#region Constructors

		/// <summary>
		/// Runs the parameterless constructor first, so names and the table mapping are set before
		/// the connection and transaction are attached.
		/// </summary>
		protected qryScriptRuleObjectNameHasSpaceDataAdapterBase(DatabaseConnection dbconnection): this()
		{
			UseConnectionAndTransaction(dbconnection);
		}
		#endregion

		#region Private Fields

		protected string SelectByCommandName = "gp_qryScriptRuleObjectNameHasSpace_SelectBy";

		#endregion

		public qryScriptRuleObjectNameHasSpaceDataAdapterBase()
		{
			InsertCommandName = "gp_qryScriptRuleObjectNameHasSpace_Insert";
			UpdateCommandName = "gp_qryScriptRuleObjectNameHasSpace_Update";
			DeleteCommandName = "gp_qryScriptRuleObjectNameHasSpace_Delete";
			SelectAllCommandName = "gp_qryScriptRuleObjectNameHasSpace_SelectAll";
			// Maps the adapter's default "Table" result set onto a DataTable named
			// qryScriptRuleObjectNameHasSpace.
			Adapter.TableMappings.Add("Table", "qryScriptRuleObjectNameHasSpace");
		}


		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CYVETO.SQLAuditor.RAD.Common.CommonFactory.CreateDataObjectFactory();
		}

		protected override void AddInsertCommandParameters(IDbCommand insertCommand)
		{
			base.AddInsertCommandParameters(insertCommand);
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectType", "ObjectType", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 255));
			// Summary has no size, while ObjectType, Name and ParentName are each capped at 255
			// characters.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Summary", "Summary", OleDbType.VarWChar));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ParentName", "ParentName", OleDbType.VarWChar, 255));
		}

		protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
		{
			base.AddUpdateCommandParameters(updateCommand);
			// The update binds only current values; with no Original-version parameter, the
			// procedure sees only the row's new values, not the ones it was loaded with.
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectType", "ObjectType", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Summary", "Summary", OleDbType.VarWChar));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ParentName", "ParentName", OleDbType.VarWChar, 255));
		}

		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
		{
			// Only the base class's parameters, if any, go to the delete procedure; none of this
			// row's columns are bound here.
			base.AddDeleteCommandParameters(deleteCommand);
		}

		public override int Update(DataSet dataSetUpdate)
		{
			int len = base.Update(dataSetUpdate);
			// The commands are built on the first Update only, and the else branch rebinds them,
			// because the shared connection's transaction can change between calls.
			if(AdapterCommands.InsertCommand == null)
			{
				DbConnection.Open();

				IDbCommand cmdInsert = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				cmdInsert.CommandText = InsertCommandName;            
				// FirstReturnedRecord writes the first row the procedure returns back into the
				// DataRow.
				cmdInsert.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord; 
				AddInsertCommandParameters(cmdInsert);
				AdapterCommands.InsertCommand = cmdInsert;

				IDbCommand cmdUpdate = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				cmdUpdate.CommandText = UpdateCommandName;            
				cmdUpdate.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord; 
				AddUpdateCommandParameters(cmdUpdate);
				AdapterCommands.UpdateCommand = cmdUpdate;

				IDbCommand cmdDelete = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				cmdDelete.CommandText = DeleteCommandName;            
				AddDeleteCommandParameters(cmdDelete);
				AdapterCommands.DeleteCommand = cmdDelete;
			}
			else
			{
				DbConnection.Open();
				AdapterCommands.InsertCommand.Connection =(IDbConnection)DbConnection.Connection;
				AdapterCommands.InsertCommand.Transaction =(IDbTransaction)DbConnection.Transaction;
				AdapterCommands.UpdateCommand.Connection =(IDbConnection)DbConnection.Connection;
				AdapterCommands.UpdateCommand.Transaction =(IDbTransaction)DbConnection.Transaction;
				AdapterCommands.DeleteCommand.Connection =(IDbConnection)DbConnection.Connection;
				AdapterCommands.DeleteCommand.Transaction =(IDbTransaction)DbConnection.Transaction;			
			}
			try
			{
				// Returns the base count plus the adapter's count; the connection is closed even
				// if Adapter.Update throws.
				return len + Adapter.Update(dataSetUpdate);
			}
			finally
			{
				DbConnection.Close();
			}
		}

		public override int Fill(DataSet dataSetFill)
		{
			int len = base.Fill(dataSetFill);
	
			IDbCommand cmdSelect = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			cmdSelect.CommandText = SelectAllCommandName;
			// The total count adds the SelectAll procedure's rows to whatever base.Fill loaded.
			return len + this.LoadFromCommand(dataSetFill, cmdSelect);
		}

		public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			if(queryDefinition == null)
			{
				throw new ArgumentNullException("queryDefinition");
			}
			IDbCommand cmdSelect = DataObjectFactory.CreateCommand(DbConnection, CommandType.Text);
			// An empty TableName on the caller's Query is set to qryScriptRuleObjectNameHasSpace
			// and stays that way after the call.
			if(queryDefinition.TableName.Length==0)
			{
				queryDefinition.TableName = "qryScriptRuleObjectNameHasSpace";
			}
			queryDefinition.BuildCommand(cmdSelect);
			return this.LoadFromCommand(dataSetFill, cmdSelect);
		}
	}
}

/*
 * Moves qryScriptRuleDataStartsWithEmptyLine rows, with TableName, ColumnName and Summary columns,
 * between a DataSet and the gp_qryScriptRuleDataStartsWithEmptyLine stored procedures. The
 * constructor sets the procedure names and the table mapping. On its first call, Update builds the
 * insert, update and delete commands and keeps them in AdapterCommands; on later calls it only
 * rebinds them to the current connection and transaction. Fill runs the select-all procedure, and
 * FillByQuery runs a text command built by a query object.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using RAD.AppFramework;
using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
	public abstract class qryScriptRuleDataStartsWithEmptyLineDataAdapterBase : DataAccessObject
	{

		protected string SelectByCommandName = "gp_qryScriptRuleDataStartsWithEmptyLine_SelectBy";

		/// <summary>
		/// Chains to the parameterless constructor first, so the procedure names and the table
		/// mapping are set before the adapter is bound to the given connection and transaction.
		/// </summary>
		protected qryScriptRuleDataStartsWithEmptyLineDataAdapterBase(DatabaseConnection dbconnection) : this()
		{
			this.UseConnectionAndTransaction(dbconnection);
		}

		public qryScriptRuleDataStartsWithEmptyLineDataAdapterBase()
		{
			InsertCommandName = "gp_qryScriptRuleDataStartsWithEmptyLine_Insert";
			UpdateCommandName = "gp_qryScriptRuleDataStartsWithEmptyLine_Update";
			DeleteCommandName = "gp_qryScriptRuleDataStartsWithEmptyLine_Delete";
			SelectAllCommandName = "gp_qryScriptRuleDataStartsWithEmptyLine_SelectAll";
			// Maps the default result-set name "Table" onto a DataTable named
			// qryScriptRuleDataStartsWithEmptyLine, so loaded rows land in that table and Update
			// reads changes from it.
			this.Adapter.TableMappings.Add("Table", "qryScriptRuleDataStartsWithEmptyLine");
		}

		override protected DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return  CommonFactory.CreateDataObjectFactory();
		}

		override protected void AddInsertCommandParameters(System.Data.IDbCommand insertCommand)
		{
			base.AddInsertCommandParameters(insertCommand);
			
			// Each parameter reads the DataRow column of the same name. The two name columns are
			// declared as up to 255 characters, while Summary is given no size.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TableName", "TableName", System.Data.OleDb.OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ColumnName", "ColumnName", System.Data.OleDb.OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Summary", "Summary", System.Data.OleDb.OleDbType.VarWChar));
		}

		override protected void AddUpdateCommandParameters(System.Data.IDbCommand updateCommand)
		{
			base.AddUpdateCommandParameters(updateCommand);
			
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TableName", "TableName", System.Data.OleDb.OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ColumnName", "ColumnName", System.Data.OleDb.OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Summary", "Summary", System.Data.OleDb.OleDbType.VarWChar));
		}

		override protected void AddDeleteCommandParameters(System.Data.IDbCommand deleteCommand)
		{
			// Only the base's parameters are added; this class gives the delete procedure no
			// column parameters.
			base.AddDeleteCommandParameters(deleteCommand);
		   
		}
		
		public override int Update(DataSet dataSetUpdate)
		{
			

			// The base count is added to the rows the adapter applies below; a base count of 0
			// plus 2 inserts and 1 delete returns 3.
			int totalRowsAffected = base.Update(dataSetUpdate);
			// A null insert command marks the first call. All three commands are built together
			// here, so the else branch can assume each one exists.
			if (AdapterCommands.InsertCommand == null)
			{
				DbConnection.Open();
				System.Data.IDbCommand insertCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				insertCommand.CommandText = InsertCommandName;
				// FirstReturnedRecord writes the first row the procedure returns back into the
				// DataRow, so values set by the database show up in the DataSet.
				insertCommand.UpdatedRowSource = System.Data.UpdateRowSource.FirstReturnedRecord;
				AddInsertCommandParameters(insertCommand);
				AdapterCommands.InsertCommand = insertCommand;

				System.Data.IDbCommand updateCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				updateCommand.CommandText = UpdateCommandName;
				updateCommand.UpdatedRowSource = System.Data.UpdateRowSource.FirstReturnedRecord;
				AddUpdateCommandParameters(updateCommand);
				AdapterCommands.UpdateCommand = updateCommand;
				
				System.Data.IDbCommand deleteCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				deleteCommand.CommandText = DeleteCommandName;
				AddDeleteCommandParameters(deleteCommand);
				AdapterCommands.DeleteCommand = deleteCommand;
			}
			else
			{
				// The stored commands still point at the connection and transaction of an earlier
				// call, so each one is rebound to what DbConnection holds now.
				DbConnection.Open();
				AdapterCommands.InsertCommand.Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.InsertCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
				AdapterCommands.UpdateCommand.Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.UpdateCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
				AdapterCommands.DeleteCommand.Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.DeleteCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
			}

			try
			{
				return totalRowsAffected + this.Adapter.Update(dataSetUpdate);
			}
			finally
			{
				// Runs whether Adapter.Update finishes or throws, so the connection opened above
				// is closed on both paths.
				DbConnection.Close();
			}
		   
		}

		public override int Fill(DataSet dataSetFill)
		{
			// The returned count is the base Fill count plus whatever LoadFromCommand reports for
			// the select-all procedure.
			int totalRowsAffected = base.Fill(dataSetFill);

			System.Data.IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			selectCommand.CommandText = SelectAllCommandName;

			return totalRowsAffected + LoadFromCommand(dataSetFill, selectCommand);
		}

		public override int FillByQuery(DataSet dataSetFill, global::RAD.AppFramework.QueryObjects.Query queryDefinition)
		{

			if (queryDefinition == null)
			{
				throw new ArgumentNullException("queryDefinition");
			}
			
			// A plain text command; its SQL and parameters come from queryDefinition.BuildCommand
			// below.
			System.Data.IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.Text);

			// An empty table name is replaced by this adapter's table before the command is built.
			// The change stays on the caller's query object.
			if (queryDefinition.TableName.Length == 0)
			{
				queryDefinition.TableName = "qryScriptRuleDataStartsWithEmptyLine";
			}

			queryDefinition.BuildCommand(selectCommand);

			return LoadFromCommand(dataSetFill, selectCommand);
		}
	}
}

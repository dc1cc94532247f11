/*
 * Reads and writes rows of the qryReportSummary table through stored procedures named
 * gp_qryReportSummary_*. The constructor fixes those names and maps the default result table to
 * qryReportSummary. Update builds the insert, update and delete commands on its first call, and on
 * later calls gives the existing ones the current connection and transaction. It then runs the
 * adapter between opening and closing the connection. Fill and FillByQuery load rows with the
 * select-all procedure or a caller-built text command. The insert and update commands carry the
 * same ten row columns, and the delete command adds nothing to what the base class supplies.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Data.OleDb;
using System.Data.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
	public abstract class qryReportSummaryDataAdapterBase : global::RAD.AppFramework.Data.DataAccessObject
	{
		/// <summary>
		/// Runs the parameterless constructor first, so the command names and the table mapping are
		/// in place before the supplied connection and transaction are used.
		/// </summary>
		protected qryReportSummaryDataAdapterBase(global::RAD.AppFramework.Data.DatabaseConnection dbconnection) : this()
		{
			this.UseConnectionAndTransaction(dbconnection);
		}

		protected	string			SelectByCommandName	=	"gp_qryReportSummary_SelectBy";

		public		qryReportSummaryDataAdapterBase()
		{
			this.InsertCommandName	=	"gp_qryReportSummary_Insert";
		
			this.UpdateCommandName	=	"gp_qryReportSummary_Update";
		
			this.DeleteCommandName	=	"gp_qryReportSummary_Delete";
		
			this.SelectAllCommandName	=	"gp_qryReportSummary_SelectAll";
			
			// Without this mapping, loaded rows would land in a dataset table called Table instead
			// of qryReportSummary.
			this.Adapter.TableMappings.Add("Table", "qryReportSummary");
			
		}
		
		protected override global::RAD.AppFramework.Data.DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CYVETO.SQLAuditor.RAD.Common.CommonFactory.CreateDataObjectFactory();
		}
		
		protected override void AddInsertCommandParameters(IDbCommand insertCommand)
		{
			base.AddInsertCommandParameters(insertCommand);
		
			// String parameters carry size limits: RuleID, CategoryName and Expr1006 take 50
			// characters, while Title, Problems and WizardDescription take 255. Description and
			// ReasonURL have no size set.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@RuleID", "RuleID", OleDbType.VarWChar, 50));
				
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Status", "Status", OleDbType.Integer));
				
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Title", "Title", OleDbType.VarWChar, 255));
				
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@CategoryName", "CategoryName", OleDbType.VarWChar, 50));
				
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Problems", "Problems", OleDbType.VarWChar, 255));
				
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@WizardDescription", "WizardDescription", OleDbType.VarWChar, 255));
				
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Expr1006", "Expr1006", OleDbType.VarWChar, 50));
				
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Description", "Description", OleDbType.VarWChar));
				
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReasonURL", "ReasonURL", OleDbType.VarWChar));
				
				// SmallInt holds only -32768 through 32767, so any SortOrder value must fit that
				// range.
				insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@SortOrder", "SortOrder", OleDbType.SmallInt));
						
		}

		protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
		{
			base.AddUpdateCommandParameters(updateCommand);
		
			// Uses the same ten columns and sizes as the insert list. There is no original-version
			// parameter, so the procedure gets only the current values.
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@RuleID", "RuleID", OleDbType.VarWChar, 50));
				
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Status", "Status", OleDbType.Integer));
				
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Title", "Title", OleDbType.VarWChar, 255));
				
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@CategoryName", "CategoryName", OleDbType.VarWChar, 50));
				
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Problems", "Problems", OleDbType.VarWChar, 255));
				
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@WizardDescription", "WizardDescription", OleDbType.VarWChar, 255));
				
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Expr1006", "Expr1006", OleDbType.VarWChar, 50));
				
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Description", "Description", OleDbType.VarWChar));
				
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReasonURL", "ReasonURL", OleDbType.VarWChar));
				
				updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@SortOrder", "SortOrder", OleDbType.SmallInt));
						
		}
		
		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
		{
			// The base class supplies every parameter the delete command gets; this type adds
			// none.
			base.AddDeleteCommandParameters(deleteCommand);
			
		}
		
		public override int Update(DataSet dataSetUpdate)
		{
			int	baseResult	=	base.Update(dataSetUpdate);
			
			// All three commands are assigned in one branch, so checking the insert command alone
			// shows whether they exist yet.
			if (this.AdapterCommands.InsertCommand == null)
			{
				this.DbConnection.Open();

				IDbCommand	insertCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
				insertCommand.CommandText = this.InsertCommandName;
				// FirstReturnedRecord writes the first record the insert procedure returns back
				// into the row being saved.
				insertCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddInsertCommandParameters(insertCommand);
				this.AdapterCommands.InsertCommand = insertCommand;
			
				IDbCommand	updateCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
				updateCommand.CommandText = this.UpdateCommandName;
				updateCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddUpdateCommandParameters(updateCommand);
				this.AdapterCommands.UpdateCommand = updateCommand;
			
				IDbCommand	deleteCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
				deleteCommand.CommandText = this.DeleteCommandName;
				AddDeleteCommandParameters(deleteCommand);
				this.AdapterCommands.DeleteCommand = deleteCommand;
				
			}
			else
			{
				// The connection is opened in both branches, before the try block; the finally
				// block then closes it.
				this.DbConnection.Open();

				// Commands built on an earlier call are pointed at the current connection and
				// transaction, which may have changed since they were created.
				this.AdapterCommands.InsertCommand.Connection = (IDbConnection)this.DbConnection.Connection;
				this.AdapterCommands.InsertCommand.Transaction = (IDbTransaction)this.DbConnection.Transaction;
				this.AdapterCommands.UpdateCommand.Connection = (IDbConnection)this.DbConnection.Connection;
				this.AdapterCommands.UpdateCommand.Transaction = (IDbTransaction)this.DbConnection.Transaction;
				this.AdapterCommands.DeleteCommand.Connection = (IDbConnection)this.DbConnection.Connection;
				this.AdapterCommands.DeleteCommand.Transaction = (IDbTransaction)this.DbConnection.Transaction;
			}
			
			try
			{
				
			// Adds the rows the adapter changed to the count the base Update returned.
			return baseResult + this.Adapter.Update(dataSetUpdate);
			}
			finally
			{
				// Closes the connection on success and on failure alike.
				this.DbConnection.Close();
			}
		
		}
		
		public override int Fill(DataSet dataSetFill)
		{
			// The base Fill runs first, and its count is added to the rows loaded by the
			// select-all procedure.
			int	baseResult	=	base.Fill(dataSetFill);
			
			IDbCommand	selectAllCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
			selectAllCommand.CommandText = this.SelectAllCommandName;

			return baseResult + this.LoadFromCommand(dataSetFill, selectAllCommand);
		}
		
		public override int FillByQuery(DataSet dataSetFill, global::RAD.AppFramework.QueryObjects.Query queryDefinition)
		{
			if(queryDefinition == null)
			{
				// A null query is rejected before any command is built.
				throw new ArgumentNullException("queryDefinition");
			}
		
			IDbCommand	command = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.Text);
			
			if(queryDefinition.TableName.Length == 0)
			{
				// An empty table name on the caller's query is replaced with qryReportSummary, and
				// the change stays on that query object.
				queryDefinition.TableName = "qryReportSummary";
			}
			
			// The query object writes its text into the command, which was created as a plain text
			// command.
			queryDefinition.BuildCommand(command);

			return this.LoadFromCommand(dataSetFill, command);
		}

		
	}
}

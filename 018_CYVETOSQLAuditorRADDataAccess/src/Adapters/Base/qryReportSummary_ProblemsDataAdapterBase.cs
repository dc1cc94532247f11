/*
 * Maps the qryReportSummary_Problems table onto stored procedures for insert, update, delete and
 * select-all, and onto text commands built from Query objects. The constructors set the procedure
 * names and the table mapping. Update builds the three write commands on its first call and
 * afterwards reuses them, rebinding them to the current connection and transaction. Fill and
 * FillByQuery load rows through LoadFromCommand, and Update and Fill add their own row count to
 * the base method's count.
 */
using System;
using System.Data;
using System.Data.OleDb;
using System.Data.SqlClient;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;
using RAD.AppFramework;
namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
	public abstract class qryReportSummary_ProblemsDataAdapterBase : DataAccessObject
	{
        /// <summary>
        /// Uses the connection and transaction of the given database connection.
        /// </summary>
        /// <param name="dbconnection">Connect to the database with the connection specified</param>
        protected qryReportSummary_ProblemsDataAdapterBase(DatabaseConnection dbconnection) : this()
        {
            UseConnectionAndTransaction(dbconnection);
        }
        protected string SelectByCommandName = "gp_qryReportSummary_Problems_SelectBy";

		public qryReportSummary_ProblemsDataAdapterBase()
		{
			InsertCommandName = "gp_qryReportSummary_Problems_Insert";
			UpdateCommandName = "gp_qryReportSummary_Problems_Update";
			DeleteCommandName = "gp_qryReportSummary_Problems_Delete";
			SelectAllCommandName = "gp_qryReportSummary_Problems_SelectAll";
			// Maps the adapter's default source table "Table" to the DataSet table of this name,
			// so Adapter.Update reads changed rows from that table.
			Adapter.TableMappings.Add("Table", "qryReportSummary_Problems");
		}
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}

		protected override void AddInsertCommandParameters(IDbCommand insertCommand)
		{
			base.AddInsertCommandParameters(insertCommand);

			// Insert and update send the same two values after any base parameters: RuleID as a
			// string of at most 50 characters and Problems as an integer. A change to one list
			// must be made in the other.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@RuleID", "RuleID", OleDbType.VarWChar, 50));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Problems", "Problems", OleDbType.Integer));
		}

		protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
		{
			base.AddUpdateCommandParameters(updateCommand);
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@RuleID", "RuleID", OleDbType.VarWChar, 50));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Problems", "Problems", OleDbType.Integer));
		}

		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
		{
			base.AddDeleteCommandParameters(deleteCommand);
		}

		public override int Update(DataSet dataSetUpdate)
		{
			int result = base.Update(dataSetUpdate);

			// A null insert command means the write commands are not built yet; this call builds
			// all three and stores them in AdapterCommands for later calls.
			if (AdapterCommands.InsertCommand == null)
			{
				DbConnection.Open();

				IDbCommand insertCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				insertCommand.CommandText = InsertCommandName;
				// FirstReturnedRecord copies the first row the procedure returns back into the
				// DataRow, so values set by the database appear in the DataSet.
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
				DbConnection.Open();
				// Cached commands may still point at the connection and transaction of an earlier
				// call, so each is rebound to the current ones.
				AdapterCommands.InsertCommand.Connection = (IDbConnection) DbConnection.Connection;
				AdapterCommands.InsertCommand.Transaction = (IDbTransaction) DbConnection.Transaction;
				AdapterCommands.UpdateCommand.Connection = (IDbConnection) DbConnection.Connection;
				AdapterCommands.UpdateCommand.Transaction = (IDbTransaction) DbConnection.Transaction;
				AdapterCommands.DeleteCommand.Connection = (IDbConnection) DbConnection.Connection;
				AdapterCommands.DeleteCommand.Transaction = (IDbTransaction) DbConnection.Transaction;
			}

			try
			{
				// For example, 0 from the base and 3 changed rows return 3; the connection is
				// closed in finally even if the write throws.
				return result + Adapter.Update(dataSetUpdate);
			}
			finally
			{
				DbConnection.Close();
			}
		}

		public override int Fill(DataSet dataSetFill)
		{
			// Returns the base count plus the rows loaded by the select-all procedure, so a base
			// count of 2 and 5 loaded rows return 7.
			int result = base.Fill(dataSetFill);

			IDbCommand selectAllCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			selectAllCommand.CommandText = SelectAllCommandName;  
			return result + LoadFromCommand(dataSetFill, selectAllCommand);
		}

		public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			if (queryDefinition == null)
			{
				throw new ArgumentNullException("queryDefinition");
			}
		
			IDbCommand selectAllCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.Text);
			// An empty table name is replaced on the caller's own Query object, which keeps this
			// name afterwards; a name already set is left as it is.
			if (queryDefinition.TableName.Length == 0)
			{
				queryDefinition.TableName = "qryReportSummary_Problems";
			}
			queryDefinition.BuildCommand(selectAllCommand);
			return LoadFromCommand(dataSetFill, selectAllCommand);
		}
	}
}

#region using
using System;
using System.Data;
using System.Data.OleDb;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;
#endregion

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
	#region qryRulesToRerunDataAdapterBase
	/// <summary>
	/// File Version: 372c6c34-cfbe-44fe-87f3-76f9d17a947c
	/// Template:     CSharp.Code.DataAccess.DataAdapter.cst
	/// Arguments:    N/A
	/// </summary>
	public abstract class qryRulesToRerunDataAdapterBase : DataAccessObject
	{
		// Stored procedure command names
		protected string SelectByRuleIDCommandName = "gp_qryRulesToRerun_SelectByRuleID";
		#region Constructors
		/// <summary>
		/// Initializes a new instance of the <see cref="qryRulesToRerunDataAdapterBase"/> class.
		/// </summary>
		protected qryRulesToRerunDataAdapterBase(DatabaseConnection dbconnection):this()
		{
			UseConnectionAndTransaction(dbconnection);
		}

		/// <summary>
		/// Initializes a new instance of the <see cref="qryRulesToRerunDataAdapterBase"/> class.
		/// </summary>
		public qryRulesToRerunDataAdapterBase()
		{
			// This call is important or the adapter will
			// generate INSERT, UPDATE, and DELETE commands based
			// upon the last query called of which we mostly users
			// a stored procedure so we would want to call the correct
			// stored procedures for INSERT, UPDATE, and DELETE
			InsertCommandName = "gp_qryRulesToRerun_Insert";
			UpdateCommandName = "gp_qryRulesToRerun_Update";
			DeleteCommandName = "gp_qryRulesToRerun_Delete";
			SelectAllCommandName = "gp_qryRulesToRerun_SelectAll";

			// This will map the default table name to the table
			// name of what we are adapting in the database
			// table_NAME
			Adapter.TableMappings.Add("Table", "qryRulesToRerun");
		}
		#endregion

		/// <summary>
		/// CreateDataObjectFactory
		/// </summary>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}

		/// <summary>
		/// Adds the insert command parameters.
		/// </summary>
		protected override void AddInsertCommandParameters(IDbCommand insertCommand)
		{
			base.AddInsertCommandParameters (insertCommand);
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@RuleID", "RuleID", OleDbType.VarWChar, 50));
		} // AddInsertCommandParameters
		
		/// <summary>
		/// Adds the update command parameters.
		/// </summary>
		protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
		{
			base.AddUpdateCommandParameters(updateCommand);
			// The WHERE key is bound to the value RuleID had when the row was loaded (Original).
			// This lets an update that changes RuleID still find the stored row, while @RuleID
			// below carries the new value.
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@RuleIDOriginal", "RuleID", OleDbType.VarWChar, 50, DataRowVersion.Original));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@RuleID", "RuleID", OleDbType.VarWChar, 50));
		} // AddUpdateCommandParameters
		
		/// <summary>
		/// Adds the delete command parameters.
		/// </summary>
		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
		{
			base.AddDeleteCommandParameters (deleteCommand);
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@RuleID", "RuleID", OleDbType.VarWChar, 50));
		} // AddDeleteCommandParameters

		/// <summary>
		/// Updates the specified data set.
		/// </summary>
		public override int Update(DataSet dataSetUpdate)
		{
			// Runs whatever the base class saves first; its row count is added to this adapter's
			// own count in the return below.
			int returnValue = base.Update(dataSetUpdate);

			// The three stored-procedure commands are built only on the first call and reused
			// afterwards. A null InsertCommand is the only sign that this first call is happening.
			if ( AdapterCommands.InsertCommand == null )
			{
				// Init
				DbConnection.Open();

				// Create Insert command
				IDbCommand insertCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				insertCommand.CommandText = InsertCommandName;
				// FirstReturnedRecord copies the first row the procedure returns back into the
				// DataRow, so values the database sets come back into the DataSet.
				insertCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddInsertCommandParameters(insertCommand);
				AdapterCommands.InsertCommand = insertCommand;
				
				// Create Update command
				IDbCommand updateCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				updateCommand.CommandText = UpdateCommandName;
				updateCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddUpdateCommandParameters(updateCommand);
				AdapterCommands.UpdateCommand = updateCommand;

				// Create Delete command
				IDbCommand deleteCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				deleteCommand.CommandText = DeleteCommandName;
				AddDeleteCommandParameters(deleteCommand);
				AdapterCommands.DeleteCommand = deleteCommand;
			}			
			else
			{
				DbConnection.Open();
				// The reused commands are pointed at the current connection and transaction on
				// every call. Otherwise they would keep the ones from the first call, even if
				// UseConnectionAndTransaction has since changed them.
				AdapterCommands.InsertCommand.Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.InsertCommand.Transaction = (IDbTransaction) DbConnection.Transaction;
				
				AdapterCommands.UpdateCommand.Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.UpdateCommand.Transaction = (IDbTransaction) DbConnection.Transaction;

				AdapterCommands.DeleteCommand.Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.DeleteCommand.Transaction = (IDbTransaction) DbConnection.Transaction;
			}
			
			// The connection is opened in both branches above, so the finally block closes it even
			// when Adapter.Update throws.
			try
			{
				// Return the number of rows affected
				return returnValue + Adapter.Update(dataSetUpdate);
			}
			finally
			{
				DbConnection.Close();
			}
		} // Update

		/// <summary>
		/// Fills the specified fill data set.
		/// </summary>
		public override int Fill(DataSet dataSetFill)
		{
			int returnValue = base.Fill(dataSetFill);
			
			IDbCommand command = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			command.CommandText = SelectAllCommandName;
			return returnValue + LoadFromCommand(dataSetFill, command);
		} // Fill

		/// <summary>
		/// Fills the by query.
		/// </summary>
		public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			if (queryDefinition == null)
			{
				throw new System.ArgumentNullException ("queryDefinition");
			}

			IDbCommand command = DataObjectFactory.CreateCommand(DbConnection, CommandType.Text);

			// A query with no table name falls back to this adapter's own table, so callers may
			// leave TableName empty.
			if (queryDefinition.TableName.Length == 0)
			{
				queryDefinition.TableName = "qryRulesToRerun";
			}

			queryDefinition.BuildCommand(command);

			return LoadFromCommand(dataSetFill, command);
		}

		/// <summary>
		/// Fills the by ruleid.
		/// </summary>
		public Int32 FillByRuleID (DataSet dataSetFill, string RuleID)
		{
			IDbCommand command = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			command.CommandText = SelectByRuleIDCommandName;
			// Unlike the update parameters, this one has no source column; it passes the caller's
			// RuleID value directly, as up to 50 wide characters.
			command.Parameters.Add(DataObjectFactory.CreateCommandParameter("@RuleID", OleDbType.VarWChar, 50, RuleID));
			return LoadFromCommand(dataSetFill, command);
		}
		

	} // qryRulesToRerunDataAdapterBase
	#endregion
	
}

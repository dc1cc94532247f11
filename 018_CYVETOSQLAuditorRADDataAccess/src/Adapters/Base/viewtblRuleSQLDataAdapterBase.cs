using System;
using System.Data;
using System.Data.OleDb;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;

using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
	/// <summary>
	/// DataAdapter class for viewtblRuleSQL
	/// </summary>
	public abstract class viewtblRuleSQLDataAdapterBase : DataAccessObject
	{
		/// <summary>
		/// Shares the caller's connection and transaction so this adapter's saves can join a wider
		/// unit of work.
		/// </summary>
		protected viewtblRuleSQLDataAdapterBase(DatabaseConnection dbconnection)
			: this()
		{
			UseConnectionAndTransaction(dbconnection);
		}

		/// <summary>
		/// Protected field, so derived adapters can point the keyed select at another procedure.
		/// </summary>
		protected string SelectByRuleSQLIDAndServerVersionCommandName = @"gp_viewtblRuleSQL_SelectByRuleSQLIDAndServerVersion";

		public viewtblRuleSQLDataAdapterBase()
		{

			InsertCommandName = @"gp_viewtblRuleSQL_Insert";
			UpdateCommandName = @"gp_viewtblRuleSQL_Update";
			DeleteCommandName = @"gp_viewtblRuleSQL_Delete";
			SelectAllCommandName = @"gp_viewtblRuleSQL_SelectAll";

			// Set the default database schema table name
			Adapter.TableMappings.Add("Table", "viewtblRuleSQL");
		}

		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}

		protected override void AddInsertCommandParameters(IDbCommand insertCommand)
		{
			// Call base class
			base.AddInsertCommandParameters(insertCommand);

			// Instantiate the insert commands @RuleSQLID parameter
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@RuleSQLID", "RuleSQLID", OleDbType.VarWChar, 20));

			// Instantiate the insert commands @ServerVersion parameter
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ServerVersion", "ServerVersion", OleDbType.VarWChar, 15));

			// Instantiate the insert commands @SQLStatement parameter
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@SQLStatement", "SQLStatement", OleDbType.VarWChar));
		}

		protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
		{
			// Call base class
			base.AddUpdateCommandParameters(updateCommand);

			// Instantiate the update commands @RuleSQLID parameter
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@RuleSQLIDOriginal", "RuleSQLID", OleDbType.VarWChar, 20, DataRowVersion.Original));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@RuleSQLID", "RuleSQLID", OleDbType.VarWChar, 20));

			// Instantiate the update commands @ServerVersion parameter
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ServerVersionOriginal", "ServerVersion", OleDbType.VarWChar, 15, DataRowVersion.Original));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ServerVersion", "ServerVersion", OleDbType.VarWChar, 15));

			// Instantiate the update commands @SQLStatement parameter
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@SQLStatement", "SQLStatement", OleDbType.VarWChar));
		}

		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
		{
			// Call base class
			base.AddDeleteCommandParameters(deleteCommand);

			// Instantiate the delete commands @RuleSQLID parameter
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@RuleSQLID", "RuleSQLID", OleDbType.VarWChar, 20));

			// Instantiate the delete commands @ServerVersion parameter
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ServerVersion", "ServerVersion", OleDbType.VarWChar, 15));
		}


		public override int Update(DataSet dataSetUpdate)
		{
			// The base update runs first and its row count is added to this adapter's own count.
			int rowsAffected = base.Update(dataSetUpdate);

			// Ensure we have the correct type of commands to work with
			if (AdapterCommands.InsertCommand == null)
			{
				// Initialise the insert command object
				DbConnection.Open();
				IDbCommand insertCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				insertCommand.CommandText = InsertCommandName;
				// FirstReturnedRecord copies the procedure's returned row back into the DataRow,
				// so values the database sets show up after saving.
				insertCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddInsertCommandParameters(insertCommand);
				AdapterCommands.InsertCommand = insertCommand;

				// Initialise the update command object
				IDbCommand updateCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				updateCommand.CommandText = UpdateCommandName;
				updateCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddUpdateCommandParameters(updateCommand);
				AdapterCommands.UpdateCommand = updateCommand;

				// Initialise the delete command object
				IDbCommand deleteCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				deleteCommand.CommandText = DeleteCommandName;
				AddDeleteCommandParameters(deleteCommand);
				AdapterCommands.DeleteCommand = deleteCommand;
			}
			else
			{
				// Rebinding keeps cached commands on the present transaction; without it they
				// would still point at an older connection.
				DbConnection.Open();

				// Assign db connection variables to the cust adp method connection object
				AdapterCommands.InsertCommand.Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.InsertCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
				AdapterCommands.UpdateCommand.Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.UpdateCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
				AdapterCommands.DeleteCommand.Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.DeleteCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
			}

			// The connection is closed even if the update throws, but it was opened before the
			// try, so an error there leaves it open.
			try
			{
				return (rowsAffected + Adapter.Update(dataSetUpdate));
			}
			finally
			{
				DbConnection.Close();
			}
		}

		public override int Fill(DataSet dataSetFill)
		{
			int rowsAffected = base.Fill(dataSetFill);

			IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			selectCommand.CommandText = SelectAllCommandName;
			// The base fill runs first; its rows are added to the stored-procedure rows in the
			// returned count.
			return rowsAffected + LoadFromCommand(dataSetFill, selectCommand);
		}

		public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			if (queryDefinition == null)
			{
				throw new ArgumentNullException("queryDefinition");
			}

			// Unlike Fill, this method does not call the base fill; only the query's rows are
			// loaded.
			IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.Text);

			// Default the table to the default table name, if table name not set.
			if (queryDefinition.TableName.Length == 0)
			{
				queryDefinition.TableName = "viewtblRuleSQL";
			}

			queryDefinition.BuildCommand(selectCommand);

			return LoadFromCommand(dataSetFill, selectCommand);
		}

		/// <summary>
		/// Both key parts are required and use the same sizes as the insert parameters, 20 and 15.
		/// </summary>
		public int FillByRuleSQLIDAndServerVersion(DataSet dataSetFill, System.String RuleSQLID, System.String ServerVersion)
		{
			IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			selectCommand.CommandText = SelectByRuleSQLIDAndServerVersionCommandName;

			// Create the select commands @RuleSQLID parameter
			selectCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@RuleSQLID", OleDbType.VarWChar, 20, RuleSQLID));

			// Create the select commands @ServerVersion parameter
			selectCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ServerVersion", OleDbType.VarWChar, 15, ServerVersion));

			return LoadFromCommand(dataSetFill, selectCommand);
		}
	}
}

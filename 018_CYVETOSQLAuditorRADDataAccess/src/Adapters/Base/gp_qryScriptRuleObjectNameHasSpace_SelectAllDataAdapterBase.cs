namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
	using System;
	using System.Data;
	using System.Data.OleDb;
	using global::RAD.AppFramework.Data;
	using global::RAD.AppFramework.QueryObjects;
	using CYVETO.SQLAuditor.RAD.Common;

	/// <summary>
	/// Represents the base Data Access Layer for the gp_qryScriptRuleObjectNameHasSpace_SelectAll DataAdapter.
	/// </summary>
	/// <tablename>gp_qryScriptRuleObjectNameHasSpace_SelectAll</tablename>
	public abstract class gp_qryScriptRuleObjectNameHasSpace_SelectAllDataAdapterBase : DataAccessObject
	{
		/// <summary>
		/// Initializes an instance that uses the given connection and its transaction.
		/// </summary>
		protected gp_qryScriptRuleObjectNameHasSpace_SelectAllDataAdapterBase(DatabaseConnection dbconnection) : this()
		{
			// Chains to the parameterless constructor first, so command names and the table
			// mapping are already set when the given connection is attached.
			UseConnectionAndTransaction(dbconnection);
		}

		/// <summary>
		/// The name of the stored procedure selecting by criteria.
		/// </summary>
		protected string SelectByCommandName = "gp_gp_qryScriptRuleObjectNameHasSpace_SelectAll_SelectBy";

		/// <summary>
		/// Initializes an instance of the gp_qryScriptRuleObjectNameHasSpace_SelectAllDataAdapterBase class.
		/// </summary>
		public gp_qryScriptRuleObjectNameHasSpace_SelectAllDataAdapterBase()
		{
			// The stored procedure names carry a doubled "gp_" prefix, and must match the
			// procedures in the database exactly.
			InsertCommandName = "gp_gp_qryScriptRuleObjectNameHasSpace_SelectAll_Insert";
			UpdateCommandName = "gp_gp_qryScriptRuleObjectNameHasSpace_SelectAll_Update";
			DeleteCommandName = "gp_gp_qryScriptRuleObjectNameHasSpace_SelectAll_Delete";
			SelectAllCommandName = "gp_gp_qryScriptRuleObjectNameHasSpace_SelectAll_SelectAll";
			// Maps the adapter's default result table name "Table" onto this table, so filled rows
			// land in the DataSet table of that name.
			Adapter.TableMappings.Add("Table", "gp_qryScriptRuleObjectNameHasSpace_SelectAll");
		}

		/// <summary>
		/// Creates the factory used to build commands and parameters.
		/// </summary>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}

		/// <summary>
		/// Adds the parameters of the insert command.
		/// </summary>
		protected override void AddInsertCommandParameters(IDbCommand insertCommand)
		{
			base.AddInsertCommandParameters(insertCommand);
			// Parameters bind by source column name, so "ObjectType", "Name" and "Summary" must
			// match the DataSet column names; the first two are capped at 255 characters.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectType", "ObjectType", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 255));
			// No size is given here, so the length of Summary is left to the factory and provider.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Summary", "Summary", OleDbType.VarWChar));
		}

		/// <summary>
		/// Adds the parameters of the update command.
		/// </summary>
		protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
		{
			base.AddUpdateCommandParameters(updateCommand);
			// Same three columns and sizes as the insert command, so both procedures must accept
			// the same parameter list.
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectType", "ObjectType", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Summary", "Summary", OleDbType.VarWChar));
		}

		/// <summary>
		/// Adds the parameters of the delete command.
		/// </summary>
		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
		{
			// No key parameter is added here, so the delete procedure receives only whatever the
			// base class supplies.
			base.AddDeleteCommandParameters(deleteCommand);
		}

		/// <summary>
		/// Saves the changes of the DataSet to the database.
		/// </summary>
		public override int Update(DataSet dataSetUpdate)
		{
			// Rows saved by the base class are counted first and added to the count from this
			// adapter's own commands.
			int baseCount = base.Update(dataSetUpdate);
			// Commands are built only on the first save and reused afterwards; the else branch
			// only rebinds them to the current connection and transaction.
			if (AdapterCommands.InsertCommand == null)
			{
				DbConnection.Open();
				IDbCommand insertCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				insertCommand.CommandText = InsertCommandName;
				// The first row returned by the procedure is copied back into the saved row, so
				// values set by the database reach the DataSet.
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
				// The cached commands may still point at an earlier connection or transaction, so
				// they are rebound on every save.
				DbConnection.Open();
				AdapterCommands.InsertCommand.Connection = DbConnection.Connection;
				AdapterCommands.InsertCommand.Transaction = DbConnection.Transaction;
				AdapterCommands.UpdateCommand.Connection = DbConnection.Connection;
				AdapterCommands.UpdateCommand.Transaction = DbConnection.Transaction;
				AdapterCommands.DeleteCommand.Connection = DbConnection.Connection;
				AdapterCommands.DeleteCommand.Transaction = DbConnection.Transaction;
			}
			// The connection opened in either branch is closed here even if the save throws.
			try
			{
				return baseCount + Adapter.Update(dataSetUpdate);
			}
			finally
			{
				DbConnection.Close();
			}
		}

		/// <summary>
		/// Fills the DataSet with all rows.
		/// </summary>
		public override int Fill(DataSet dataSetFill)
		{
			// Rows loaded by the base class are counted and added to those loaded through the
			// select-all procedure.
			int baseCount = base.Fill(dataSetFill);
			IDbCommand selectAllCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			selectAllCommand.CommandText = SelectAllCommandName;
			return baseCount + LoadFromCommand(dataSetFill, selectAllCommand);
		}

		/// <summary>
		/// Fills the DataSet with the rows matching the query.
		/// </summary>
		public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			if (queryDefinition == null)
			{
				throw new ArgumentNullException("queryDefinition");
			}
			IDbCommand queryCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.Text);
			// An empty table name falls back to this table's name before the command text is
			// built, and the caller's query object keeps that change.
			if (queryDefinition.TableName.Length == 0)
			{
				queryDefinition.TableName = "gp_qryScriptRuleObjectNameHasSpace_SelectAll";
			}
			queryDefinition.BuildCommand(queryCommand);
			return LoadFromCommand(dataSetFill, queryCommand);
		}
	}
}

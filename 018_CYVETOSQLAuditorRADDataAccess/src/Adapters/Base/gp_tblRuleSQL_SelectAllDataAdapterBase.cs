/*
 * Reads and writes rows of gp_tblRuleSQL_SelectAll, keyed by the pair RuleSQLID and ServerVersion,
 * through stored procedures whose names are set in the constructor. Reads go through Fill for all
 * rows, FillByQuery for SQL text built from a Query, or FillByRuleSQLIDAndServerVersion for one
 * key, and each hands its command to LoadFromCommand. Update builds the insert, update and delete
 * commands on its first call from the Add...CommandParameters overrides. On later calls it
 * re-points those same commands at the current connection and transaction, then lets the adapter
 * write the DataSet back.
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
	public abstract class gp_tblRuleSQL_SelectAllDataAdapterBase: DataAccessObject
	{
		#region Constructors

		/// <summary>
		/// Chains to the parameterless constructor first, so the command names and the table
		/// mapping exist before the connection and transaction are attached.
		/// </summary>
		protected gp_tblRuleSQL_SelectAllDataAdapterBase(DatabaseConnection dbconnection): this()
		{
			UseConnectionAndTransaction(dbconnection);
		}
		#endregion

		#region Private Fields

		/// <summary>
		/// Stored procedure name read only by FillByRuleSQLIDAndServerVersion; it is a protected,
		/// writable field, so a subclass can swap the procedure.
		/// </summary>
		protected string SelectByRuleSQLIDAndServerVersionCommandName = "gp_gp_tblRuleSQL_SelectAll_SelectByRuleSQLIDAndServerVersion";

		#endregion

		public gp_tblRuleSQL_SelectAllDataAdapterBase()
		{
			InsertCommandName = "gp_gp_tblRuleSQL_SelectAll_Insert";
			UpdateCommandName = "gp_gp_tblRuleSQL_SelectAll_Update";
			DeleteCommandName = "gp_gp_tblRuleSQL_SelectAll_Delete";
			SelectAllCommandName = "gp_gp_tblRuleSQL_SelectAll_SelectAll";
			// "Table" is the default source table name ADO.NET gives the first result set, so
			// fetched rows land in a DataTable named gp_tblRuleSQL_SelectAll.
			Adapter.TableMappings.Add("Table", "gp_tblRuleSQL_SelectAll");
		}


		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CYVETO.SQLAuditor.RAD.Common.CommonFactory.CreateDataObjectFactory();
		}

		protected override void AddInsertCommandParameters(IDbCommand insertCommand)
		{
			base.AddInsertCommandParameters(insertCommand);
			// Each parameter is bound to a column of the same name, so the adapter fills it from
			// the row being inserted; the key columns are capped at 20 and 15 characters, and
			// SQLStatement is given no size.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@RuleSQLID", "RuleSQLID", OleDbType.VarWChar, 20));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ServerVersion", "ServerVersion", OleDbType.VarWChar, 15));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@SQLStatement", "SQLStatement", OleDbType.VarWChar));
		}

		protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
		{
			base.AddUpdateCommandParameters(updateCommand);
			// Each key column is sent twice: the Original version finds the stored row, and the
			// current value becomes its new key. For example, a row whose RuleSQLID changed from
			// "A" to "B" sends @RuleSQLIDOriginal = "A" and @RuleSQLID = "B".
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@RuleSQLIDOriginal", "RuleSQLID", OleDbType.VarWChar, 20, DataRowVersion.Original));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@RuleSQLID", "RuleSQLID", OleDbType.VarWChar, 20));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ServerVersionOriginal", "ServerVersion", OleDbType.VarWChar, 15, DataRowVersion.Original));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ServerVersion", "ServerVersion", OleDbType.VarWChar, 15));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@SQLStatement", "SQLStatement", OleDbType.VarWChar));
		}

		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
		{
			base.AddDeleteCommandParameters(deleteCommand);
			// A deleted row is identified by the composite key alone, so SQLStatement plays no
			// part in deletes.
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@RuleSQLID", "RuleSQLID", OleDbType.VarWChar, 20));
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ServerVersion", "ServerVersion", OleDbType.VarWChar, 15));
		}

		public override int Update(DataSet dataSetUpdate)
		{
			int len = base.Update(dataSetUpdate);
			// A null InsertCommand marks the first call, and all three commands are built
			// together. Later calls reuse them but must rebind Connection and Transaction, because
			// DbConnection may now carry a different transaction from the one the commands were
			// built under.
			if(AdapterCommands.InsertCommand == null)
			{
				DbConnection.Open();

				IDbCommand cmdInsert = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				cmdInsert.CommandText = InsertCommandName;            
				// With FirstReturnedRecord, the first row the procedure returns is copied back
				// into the DataRow, so values set on the server appear in the DataSet after the
				// insert or update.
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
				// The result adds the count from base.Update to the count Adapter.Update reports.
				// The finally closes the connection whether the adapter succeeds or throws.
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
	
			// The rows from base.Fill and from the SelectAll procedure are loaded into the same
			// DataSet, and their counts are summed.
			IDbCommand cmdSelect = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			cmdSelect.CommandText = SelectAllCommandName;
			return len + this.LoadFromCommand(dataSetFill, cmdSelect);
		}

		public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			if(queryDefinition == null)
			{
				throw new ArgumentNullException("queryDefinition");
			}
			IDbCommand cmdSelect = DataObjectFactory.CreateCommand(DbConnection, CommandType.Text);
			// An empty TableName is replaced on the caller's own Query object, so the default
			// stays set on that object after the call.
			if(queryDefinition.TableName.Length==0)
			{
				queryDefinition.TableName = "gp_tblRuleSQL_SelectAll";
			}
			queryDefinition.BuildCommand(cmdSelect);
			return this.LoadFromCommand(dataSetFill, cmdSelect);
		}

		public int FillByRuleSQLIDAndServerVersion(DataSet dataSetFill, 
			String RuleSQLID
			, String ServerVersion
			)
		{
			IDbCommand cmdSelect = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			cmdSelect.CommandText = SelectByRuleSQLIDAndServerVersionCommandName;
			// Unlike the Update parameters, these carry fixed values instead of column bindings,
			// sized to match the key columns (20 and 15).
			cmdSelect.Parameters.Add(DataObjectFactory.CreateCommandParameter("@RuleSQLID", OleDbType.VarWChar, 20, RuleSQLID));
			cmdSelect.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ServerVersion", OleDbType.VarWChar, 15, ServerVersion));
			return this.LoadFromCommand(dataSetFill, cmdSelect);
		}
	}
}

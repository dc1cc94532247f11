/*
 * Maps the qryScriptRuleObjectNameIsReservedWord view to DataSets through stored procedures named
 * after it, on top of the framework's DataAccessObject. The parameterless constructor records the
 * insert, update, delete and select-all procedure names and points the adapter's default "Table"
 * result at the view's name. The connection constructor then adopts a shared connection and
 * transaction. Fill and FillByQuery load rows, and Update writes changes back. On its first call
 * Update builds its three commands through the Add...CommandParameters overrides and reuses them
 * afterwards.
 */
using System;
using System.Data;

using System.Data.OleDb;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
	/// <summary>
	/// Data Access Adapter to access the qryScriptRuleObjectNameIsReservedWord database view.
	/// </summary>
	public abstract class qryScriptRuleObjectNameIsReservedWordDataAdapterBase : DataAccessObject
	{
		#region Constructors

		/// <summary>
		/// Used internally to keep consistent the use of transactions and custom database connections.
		/// Constructor.
		/// </summary>
		/// <param name="dbconnection">
		/// Database Connection to use for the Conntection. 
		/// When Transaction is Empty the Transaction will be retrieved from it.
		/// </param>
		protected qryScriptRuleObjectNameIsReservedWordDataAdapterBase(DatabaseConnection dbconnection) : this()
		{
			// Runs after the parameterless constructor through : this(), so the command names and
			// table mapping are already set when the given connection and transaction are adopted.
			this.UseConnectionAndTransaction(dbconnection);
		}


		/// <summary>
		/// Constructor
		/// </summary>
		public qryScriptRuleObjectNameIsReservedWordDataAdapterBase() : base()
		{
			this.InsertCommandName = "gp_qryScriptRuleObjectNameIsReservedWord_Insert";
			this.UpdateCommandName = "gp_qryScriptRuleObjectNameIsReservedWord_Update";
			this.DeleteCommandName = "gp_qryScriptRuleObjectNameIsReservedWord_Delete";
						this.SelectAllCommandName = "gp_qryScriptRuleObjectNameIsReservedWord_SelectAll";
						// Rows from a result set named "Table" land in a DataTable named after the
						// view, so callers find them under that name.
						this.Adapter.TableMappings.Add("Table", "qryScriptRuleObjectNameIsReservedWord");
		}
		#endregion

		protected string SelectByCommandName = "gp_qryScriptRuleObjectNameIsReservedWord_SelectBy";

		#region Database Access Methods


		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}
		
		/// <summary>
		/// Base parameters come first, then ObjectType and Name, each paired with the DataRow
		/// column of the same name and sized at 255 Unicode characters.
		/// </summary>
		protected override void AddInsertCommandParameters(IDbCommand insertCommand)
		{
			// Add base table fields parameters.
			base.AddInsertCommandParameters(insertCommand);
			
			insertCommand.Parameters.Add(
				this.DataObjectFactory.CreateCommandParameter(
				"@ObjectType", "ObjectType", OleDbType.VarWChar, 255));
			
			insertCommand.Parameters.Add(
				this.DataObjectFactory.CreateCommandParameter(
				"@Name", "Name", OleDbType.VarWChar, 255));
		}
		
		protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
		{
			// Add base table fields parameters.
			base.AddUpdateCommandParameters(updateCommand);
			
			updateCommand.Parameters.Add(
				this.DataObjectFactory.CreateCommandParameter(
				"@ObjectType", "ObjectType", OleDbType.VarWChar, 255));
			
			updateCommand.Parameters.Add(
				this.DataObjectFactory.CreateCommandParameter(
				"@Name", "Name", OleDbType.VarWChar, 255));
		}

		/// <summary>
		/// Adds no columns of its own, so the delete procedure receives only what the base method
		/// supplies.
		/// </summary>
		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
		{
			// Add base table fields parameters.
			base.AddDeleteCommandParameters(deleteCommand);
		}

		/// <summary>
		/// Returns the base count plus the rows the adapter changed. Only InsertCommand is checked
		/// to decide whether to build all three commands. Later calls keep those commands and
		/// attach them to whatever connection and transaction DbConnection holds at that moment.
		/// </summary>
		public override int Update(DataSet dataSetUpdate)
		{
			int returnVal = base.Update(dataSetUpdate);
			
			if(this.AdapterCommands.InsertCommand == null)
			{
				this.DbConnection.Open();
				IDbCommand commandInsert = base.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
				commandInsert.CommandText = this.InsertCommandName;
				// FirstReturnedRecord copies the first row the procedure returns back into the
				// DataRow being inserted, and likewise for updates below.
				commandInsert.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddInsertCommandParameters(commandInsert);
				this.AdapterCommands.InsertCommand = commandInsert;
				
				IDbCommand commandUpdate = base.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
				commandUpdate.CommandText = this.UpdateCommandName;
				commandUpdate.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddUpdateCommandParameters(commandUpdate);
				this.AdapterCommands.UpdateCommand = commandUpdate;
				
				IDbCommand commandDelete = base.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
				commandDelete.CommandText = this.DeleteCommandName;
				AddDeleteCommandParameters(commandDelete);
				this.AdapterCommands.DeleteCommand = commandDelete;
			}
			else
			{
				this.DbConnection.Open();
				this.AdapterCommands.InsertCommand.Connection = (IDbConnection)this.DbConnection.Connection;
				this.AdapterCommands.InsertCommand.Transaction = (IDbTransaction)this.DbConnection.Transaction;
				
				this.AdapterCommands.UpdateCommand.Connection = (IDbConnection)this.DbConnection.Connection;
				this.AdapterCommands.UpdateCommand.Transaction = (IDbTransaction)this.DbConnection.Transaction;
				
				this.AdapterCommands.DeleteCommand.Connection = (IDbConnection)this.DbConnection.Connection;
				this.AdapterCommands.DeleteCommand.Transaction = (IDbTransaction)this.DbConnection.Transaction;
			}
			// The connection opened above is closed in finally even when Adapter.Update throws.
			try
			{
				return returnVal + this.Adapter.Update(dataSetUpdate);
			}
			finally
			{
				this.DbConnection.Close();
			}
		}

			
		/// <summary>
		/// Loads the whole view with the select-all procedure and adds that row count to what
		/// base.Fill loaded.
		/// </summary>
		public override int Fill(DataSet dataSetFill)
		{
			int returnVal = base.Fill(dataSetFill);
			IDbCommand selectCommand = base.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
			selectCommand.CommandText = this.SelectAllCommandName;
			return returnVal + base.LoadFromCommand(dataSetFill, selectCommand);
		}
		
		/// <summary>
		/// A null query raises ArgumentNullException. An empty TableName is set to the view name on
		/// the caller's own Query object, so it stays set after the call. BuildCommand then writes
		/// the SQL text into the command.
		/// </summary>
		public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			if(queryDefinition == null)
			{
				throw new ArgumentNullException("queryDefinition");
			}
				
			IDbCommand selectCommand = base.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.Text);

			if(queryDefinition.TableName.Length == 0)
			{
				queryDefinition.TableName = "qryScriptRuleObjectNameIsReservedWord";
			}

			queryDefinition.BuildCommand(selectCommand);

			return base.LoadFromCommand(dataSetFill, selectCommand);
		}

		#endregion

	}

}

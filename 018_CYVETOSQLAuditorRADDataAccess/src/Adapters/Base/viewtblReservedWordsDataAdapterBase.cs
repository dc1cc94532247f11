/*
 * Binds the viewtblReservedWords view to DataSets through stored procedures named after it, with
 * KeywordID as the key column. The constructor sets the procedure names and maps the default
 * "Table" result to the view name. The connection constructor also adopts a given connection and
 * transaction. Fill, FillByQuery and FillByKeywordID load rows. Update builds insert, update and
 * delete commands on first use from the parameter overrides and reuses them, rebinding them to the
 * current connection each time.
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
	/// Data Access Adapter to access the viewtblReservedWords database view.
	/// </summary>
	public abstract class viewtblReservedWordsDataAdapterBase : DataAccessObject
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
		protected viewtblReservedWordsDataAdapterBase(DatabaseConnection dbconnection) : this()
		{
			// Runs after the parameterless constructor, so command names and the table mapping are
			// set before the supplied connection and transaction are used.
			this.UseConnectionAndTransaction(dbconnection);
		}


		/// <summary>
		/// Constructor
		/// </summary>
		public viewtblReservedWordsDataAdapterBase() : base()
		{
			this.InsertCommandName = "gp_viewtblReservedWords_Insert";
			this.UpdateCommandName = "gp_viewtblReservedWords_Update";
			this.DeleteCommandName = "gp_viewtblReservedWords_Delete";
						this.SelectAllCommandName = "gp_viewtblReservedWords_SelectAll";
						// Puts rows from the default "Table" result into a DataTable named
						// viewtblReservedWords.
						this.Adapter.TableMappings.Add("Table", "viewtblReservedWords");
		}
		#endregion

		protected string SelectByKeywordIDCommandName = "gp_viewtblReservedWords_SelectByKeywordID";

		#region Database Access Methods


		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}
		
		/// <summary>
		/// Adds KeywordID as a Unicode string of up to 50 characters and KeywordSourceID as an
		/// integer, each tied to the column of the same name, after the base parameters.
		/// </summary>
		protected override void AddInsertCommandParameters(IDbCommand insertCommand)
		{
			// Add base table fields parameters.
			base.AddInsertCommandParameters(insertCommand);
			
			insertCommand.Parameters.Add(
				this.DataObjectFactory.CreateCommandParameter(
				"@KeywordID", "KeywordID", OleDbType.VarWChar, 50));
			
			insertCommand.Parameters.Add(
				this.DataObjectFactory.CreateCommandParameter(
				"@KeywordSourceID", "KeywordSourceID", OleDbType.Integer));
		}
		
		protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
		{
			// Add base table fields parameters.
			base.AddUpdateCommandParameters(updateCommand);
			
			// Sends the key as it was before editing, so the procedure can find a row whose
			// KeywordID itself changed. If a row's KeywordID went from "A" to "B",
			// @KeywordIDOriginal carries "A" and @KeywordID carries "B".
			updateCommand.Parameters.Add(
				this.DataObjectFactory.CreateCommandParameter(
				"@KeywordIDOriginal", "KeywordID", OleDbType.VarWChar, 50, DataRowVersion.Original));
			
			updateCommand.Parameters.Add(
				this.DataObjectFactory.CreateCommandParameter(
				"@KeywordID", "KeywordID", OleDbType.VarWChar, 50));
			
			updateCommand.Parameters.Add(
				this.DataObjectFactory.CreateCommandParameter(
				"@KeywordSourceID", "KeywordSourceID", OleDbType.Integer));
		}

		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
		{
			// Add base table fields parameters.
			base.AddDeleteCommandParameters(deleteCommand);
			
			// The delete procedure identifies the row by KeywordID alone, besides any base
			// parameters.
			deleteCommand.Parameters.Add(
				this.DataObjectFactory.CreateCommandParameter(
				"@KeywordID", "KeywordID", OleDbType.VarWChar, 50));
		}

		/// <summary>
		/// Sums base.Update and Adapter.Update. The three commands are built together when
		/// InsertCommand is null. Otherwise they are reattached to the connection and transaction
		/// DbConnection holds now.
		/// </summary>
		public override int Update(DataSet dataSetUpdate)
		{
			int returnVal = base.Update(dataSetUpdate);
			
			if(this.AdapterCommands.InsertCommand == null)
			{
				this.DbConnection.Open();
				IDbCommand commandInsert = base.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
				commandInsert.CommandText = this.InsertCommandName;
				// FirstReturnedRecord writes the first row returned by the procedure back into the
				// DataRow.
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
			// The finally block closes the connection opened above even if Adapter.Update throws.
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
		/// Returns base.Fill's count plus the rows loaded by the select-all procedure.
		/// </summary>
		public override int Fill(DataSet dataSetFill)
		{
			int returnVal = base.Fill(dataSetFill);
			IDbCommand selectCommand = base.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
			selectCommand.CommandText = this.SelectAllCommandName;
			return returnVal + base.LoadFromCommand(dataSetFill, selectCommand);
		}
		
		/// <summary>
		/// Throws ArgumentNullException on a null query. An empty TableName is set to the view name
		/// on the caller's Query object, and that value remains after the call.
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
				queryDefinition.TableName = "viewtblReservedWords";
			}

			queryDefinition.BuildCommand(selectCommand);

			return base.LoadFromCommand(dataSetFill, selectCommand);
		}

		/// <summary>
		/// Passes KeywordID by value, not bound to a row column, to the select-by-KeywordID
		/// procedure. Unlike Fill, it returns only this load's count, without calling a base fill.
		/// </summary>
		public int FillByKeywordID(DataSet dataSetFill, string KeywordID)
		{
			IDbCommand selectCommand = base.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
			selectCommand.CommandText = this.SelectByKeywordIDCommandName;
			
			selectCommand.Parameters.Add(
				this.DataObjectFactory.CreateCommandParameter(
				"@KeywordID", OleDbType.VarWChar, 50, KeywordID));
			return base.LoadFromCommand(dataSetFill, selectCommand);
		}

		#endregion

	}

}

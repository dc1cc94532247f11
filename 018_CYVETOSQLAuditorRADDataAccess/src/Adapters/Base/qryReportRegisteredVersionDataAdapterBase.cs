/*
 * Binds the qryReportRegisteredVersion table of a DataSet to insert, update, delete and select-all
 * stored procedures, and to ad hoc text queries. The constructors fix the procedure names and the
 * table mapping. Update builds its three commands on first use and keeps them in AdapterCommands;
 * later calls only rebind them to the current connection and transaction. Fill and FillByQuery
 * build a new command on each call and pass it to LoadFromCommand.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
	using System;
	using System.Data;
	using System.Data.OleDb;
	using System.Data.SqlClient;
	using global::RAD.AppFramework.Data;
	using global::RAD.AppFramework.QueryObjects;
	using CYVETO.SQLAuditor.RAD.Common;

    public abstract class qryReportRegisteredVersionDataAdapterBase : DataAccessObject
	{
		/// <summary>
		/// The parameterless constructor runs first, so the procedure names and table mapping are
		/// set before the given connection and transaction are adopted.
		/// </summary>
		protected qryReportRegisteredVersionDataAdapterBase(DatabaseConnection dbconnection) : this()
		{
			this.UseConnectionAndTransaction(dbconnection);
		}

		protected string SelectByCommandName = "gp_qryReportRegisteredVersion_SelectBy";


		/// <summary>
		/// Update and Fill read these procedure names. The mapping sends the adapter's default
		/// source table "Table" to the qryReportRegisteredVersion DataTable when filling and when
		/// writing back.
		/// </summary>
		public qryReportRegisteredVersionDataAdapterBase() 
		{
		    this.InsertCommandName = "gp_qryReportRegisteredVersion_Insert";
		    this.UpdateCommandName = "gp_qryReportRegisteredVersion_Update";
		    this.DeleteCommandName = "gp_qryReportRegisteredVersion_Delete";
		    this.SelectAllCommandName = "gp_qryReportRegisteredVersion_SelectAll";

			this.Adapter.TableMappings.Add("Table", "qryReportRegisteredVersion");
		}

		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory ();
		}

		/// <summary>
		/// The base parameters come first and these eleven follow. The update list below repeats
		/// the same names, types and sizes in the same order, so a column change must be made in
		/// both. Summary is the only one with no size.
		/// </summary>
		protected override void AddInsertCommandParameters(IDbCommand insertCommand)
		{
			base.AddInsertCommandParameters(insertCommand);
			
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@CategoryID", "CategoryID", OleDbType.Integer));
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@CategoryName", "CategoryName", OleDbType.VarWChar, 50));
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Summary", "Summary", OleDbType.VarWChar));
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@RuleID", "RuleID", OleDbType.VarWChar, 50));
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Title", "Title", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@IsScriptAvailable", "IsScriptAvailable", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@ConnectionString", "ConnectionString", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@SortOrder", "SortOrder", OleDbType.SmallInt));
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@ExcludedTablesList", "ExcludedTablesList", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@CountOfProblem", "CountOfProblem", OleDbType.Integer));
		}

		protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
		{
			base.AddUpdateCommandParameters(updateCommand);
			
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@CategoryID", "CategoryID", OleDbType.Integer));
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@CategoryName", "CategoryName", OleDbType.VarWChar, 50));
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Summary", "Summary", OleDbType.VarWChar));
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@RuleID", "RuleID", OleDbType.VarWChar, 50));
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Title", "Title", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@IsScriptAvailable", "IsScriptAvailable", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@ConnectionString", "ConnectionString", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@SortOrder", "SortOrder", OleDbType.SmallInt));
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@ExcludedTablesList", "ExcludedTablesList", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@CountOfProblem", "CountOfProblem", OleDbType.Integer));
		}

		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
		{
			base.AddDeleteCommandParameters(deleteCommand);
		}
		
		/// <summary>
		/// Returns the base count plus the adapter's count. For example, 0 from the base and 3 rows
		/// written by the adapter returns 3. The finally block closes the connection even when the
		/// adapter throws.
		/// </summary>
		public override int Update(DataSet dataSetUpdate)
		{
			int rowsAffected = base.Update(dataSetUpdate);

			// A null insert command means nothing has been built yet. All three commands are built
			// together here, so the other two exist whenever the insert command does.
			if (this.AdapterCommands.InsertCommand == null)
			{	
	            this.DbConnection.Open();

				IDbCommand insertCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
				insertCommand.CommandText = this.InsertCommandName;
				// FirstReturnedRecord copies the first row the procedure returns back into the
				// DataRow, so values set by the server reach the DataSet.
				insertCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				this.AddInsertCommandParameters(insertCommand);
				this.AdapterCommands.InsertCommand = insertCommand;

				IDbCommand updateCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
				updateCommand.CommandText = this.UpdateCommandName;
				updateCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				this.AddUpdateCommandParameters(updateCommand);
				this.AdapterCommands.UpdateCommand = updateCommand;

				IDbCommand deleteCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
				deleteCommand.CommandText = this.DeleteCommandName;
				this.AddDeleteCommandParameters(deleteCommand);
				this.AdapterCommands.DeleteCommand = deleteCommand;
			}
			else
			{
				// Cached commands may still hold the connection or transaction from an earlier
				// call. Rebinding all three keeps them on the connection just opened and inside
				// its current transaction.
				this.DbConnection.Open();

				this.AdapterCommands.InsertCommand.Connection = this.DbConnection.Connection;
				this.AdapterCommands.InsertCommand.Transaction = this.DbConnection.Transaction;

				this.AdapterCommands.UpdateCommand.Connection = this.DbConnection.Connection;
				this.AdapterCommands.UpdateCommand.Transaction = this.DbConnection.Transaction;

				this.AdapterCommands.DeleteCommand.Connection = this.DbConnection.Connection;
				this.AdapterCommands.DeleteCommand.Transaction = this.DbConnection.Transaction;
			}

			try
			{
				return rowsAffected + Adapter.Update(dataSetUpdate);
			}
			finally 
			{
				this.DbConnection.Close();
			}
		}
		
		/// <summary>
		/// Adds the select-all row count to the base count. For example, 0 from the base and 12
		/// loaded rows returns 12.
		/// </summary>
		public override int Fill(DataSet dataSetFill)
		{
			int rowsAffected = base.Fill(dataSetFill);

			IDbCommand selectAllCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
			selectAllCommand.CommandText = this.SelectAllCommandName;

			return rowsAffected + this.LoadFromCommand(dataSetFill, selectAllCommand);
		}

		/// <summary>
		/// A null query raises ArgumentNullException. An empty TableName is set to the default on
		/// the caller's own Query object, so it stays set after the call. The query then fills in a
		/// CommandType.Text command, and LoadFromCommand runs it.
		/// </summary>
		public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			#region Argument Checking

			if (queryDefinition == null)
			{
				throw new ArgumentNullException("queryDefinition");
			}

			#endregion
			
			IDbCommand selectCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.Text);
			
			if (queryDefinition.TableName.Length == 0)
			{
				queryDefinition.TableName = "qryReportRegisteredVersion";
			}
			
			queryDefinition.BuildCommand(selectCommand);

			return this.LoadFromCommand(dataSetFill, selectCommand);
		}

    }
}

/*
 * Loads and saves rows of the gp_tblReport_SelectAll table through stored procedures, with an
 * optional query-built text select. The constructor sets the procedure names, maps the default
 * source table to gp_tblReport_SelectAll and hooks RowUpdated, so each successful insert reads the
 * new identity back into ReportItemID. Update builds the insert, update and delete commands on its
 * first call. Later calls only rebind those commands to the current connection and transaction,
 * and the connection is opened around the save. The fill methods each create a fresh command, pass
 * it to LoadFromCommand and add any count the base class reports.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
	using System;
	using System.Data;
	using System.Data.SqlClient;
	using System.Data.OleDb;
	using CYVETO.SQLAuditor.RAD.Common;
	using global::RAD.AppFramework.QueryObjects;
	using global::RAD.AppFramework.Data;
	
	
	
	public abstract class gp_tblReport_SelectAllDataAdapterBase : DataAccessObject
	{	
		/// <summary>
		/// Each instance has its own identity command and adds its own handler.
		/// </summary>
		private IDbCommand m_GetIdentityCommand; 
		/// <summary>
		/// Chains to the parameterless constructor first, so the command names, the table mapping
		/// and the identity handler exist before the given connection and transaction are adopted.
		/// </summary>
		protected gp_tblReport_SelectAllDataAdapterBase(DatabaseConnection dbconnection) : this()
		{
			this.UseConnectionAndTransaction(dbconnection);
		}
		
		/// <summary>
		/// Protected and writable, so a subclass may point FillByReportItemID at another procedure
		/// name.
		/// </summary>
		protected string SelectByReportItemIDCommandName = "gp_gp_tblReport_SelectAll_SelectByReportItemID";
		
		public gp_tblReport_SelectAllDataAdapterBase() : base()
		{
			
			

			base.InsertCommandName = "gp_gp_tblReport_SelectAll_Insert";

			base.UpdateCommandName = "gp_gp_tblReport_SelectAll_Update";

			base.DeleteCommandName = "gp_gp_tblReport_SelectAll_Delete";

			base.SelectAllCommandName = "gp_gp_tblReport_SelectAll_SelectAll";
			// Maps ADO.NET's default source table name "Table" to gp_tblReport_SelectAll, so
			// filled rows land in that DataSet table and saves read from it.
			base.Adapter.TableMappings.Add("Table", "gp_tblReport_SelectAll");
			
			// Created without a connection; Adapter_RowUpdated attaches the insert's connection
			// for each inserted row.
			m_GetIdentityCommand = base.DataObjectFactory.CreateCommand(CommandType.Text);
			m_GetIdentityCommand.CommandText = "SELECT @@IDENTITY";
			// Subscribed once per instance, in the constructor, so every row saved through Update
			// passes through the identity handler.
			base.RowUpdated += new RowUpdatedEventHandler(Adapter_RowUpdated);
		}
      
		/// <summary>
		/// Runs after each row is sent to the database. Only inserts that went through (Status
		/// Continue) are handled; updates, deletes and rows with any other status pass untouched.
		/// </summary>
		private void Adapter_RowUpdated(object sender, System.Data.Common.RowUpdatedEventArgs e)
		{
			// Set the identity column
			if (e.Status == UpdateStatus.Continue && e.StatementType == StatementType.Insert)
			{
				// @@IDENTITY is scoped to the session, so the query must run on the insert's own
				// connection and inside its transaction to return that row's new key.
				m_GetIdentityCommand.Connection = e.Command.Connection;
				m_GetIdentityCommand.Transaction = e.Command.Transaction;
				// The scalar goes through ToString and then int.Parse, so a result that does not
				// print as a whole number throws FormatException here; a new identity of 42 is
				// written as ReportItemID = 42.
				e.Row["ReportItemID"] = int.Parse(m_GetIdentityCommand.ExecuteScalar().ToString()); 
				// Marks the row unchanged, so the key written just above is not seen as a pending
				// edit.
				e.Row.AcceptChanges();
			}
		}
      
		/// <summary>
		/// Supplies the factory from CommonFactory to the base class.
		/// </summary>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}
		
		/// <summary>
		/// Adds the base class's parameters first, then one parameter per column, each named after
		/// the column it reads. Summary is given no size, unlike the other text columns.
		/// </summary>
		protected override void AddInsertCommandParameters(IDbCommand insertCommand)
		{
			// Base Class Insert Parameters
			base.AddInsertCommandParameters(insertCommand);


			
			insertCommand.Parameters.Add(base.DataObjectFactory.CreateCommandParameter("@ReportItemID", "ReportItemID", OleDbType.Integer));
			
			insertCommand.Parameters.Add(base.DataObjectFactory.CreateCommandParameter("@ObjectID", "ObjectID", OleDbType.Integer));
			
			insertCommand.Parameters.Add(base.DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 255));
			
			insertCommand.Parameters.Add(base.DataObjectFactory.CreateCommandParameter("@CategoryID", "CategoryID", OleDbType.Integer));
			
			insertCommand.Parameters.Add(base.DataObjectFactory.CreateCommandParameter("@Summary", "Summary", OleDbType.VarWChar));
			
			insertCommand.Parameters.Add(base.DataObjectFactory.CreateCommandParameter("@RuleID", "RuleID", OleDbType.VarWChar, 50));
			
			insertCommand.Parameters.Add(base.DataObjectFactory.CreateCommandParameter("@ParentName", "ParentName", OleDbType.VarWChar, 255));
			
			insertCommand.Parameters.Add(base.DataObjectFactory.CreateCommandParameter("@ObjectName", "ObjectName", OleDbType.VarWChar, 255));
			
		}
		
		protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
		{
			// Base Class Update Parameters
			base.AddUpdateCommandParameters(updateCommand);


			
			// Bound to the Original row version, so the procedure receives the key as it was
			// loaded even if ReportItemID was edited; @ReportItemID below carries the current
			// value.
			updateCommand.Parameters.Add(base.DataObjectFactory.CreateCommandParameter("@ReportItemIDOriginal", "ReportItemID", OleDbType.Integer, DataRowVersion.Original));
			
			updateCommand.Parameters.Add(base.DataObjectFactory.CreateCommandParameter("@ReportItemID", "ReportItemID", OleDbType.Integer));
			
			updateCommand.Parameters.Add(base.DataObjectFactory.CreateCommandParameter("@ObjectID", "ObjectID", OleDbType.Integer));
			
			updateCommand.Parameters.Add(base.DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 255));
			
			updateCommand.Parameters.Add(base.DataObjectFactory.CreateCommandParameter("@CategoryID", "CategoryID", OleDbType.Integer));
			
			updateCommand.Parameters.Add(base.DataObjectFactory.CreateCommandParameter("@Summary", "Summary", OleDbType.VarWChar));
			
			updateCommand.Parameters.Add(base.DataObjectFactory.CreateCommandParameter("@RuleID", "RuleID", OleDbType.VarWChar, 50));
			
			updateCommand.Parameters.Add(base.DataObjectFactory.CreateCommandParameter("@ParentName", "ParentName", OleDbType.VarWChar, 255));
			
			updateCommand.Parameters.Add(base.DataObjectFactory.CreateCommandParameter("@ObjectName", "ObjectName", OleDbType.VarWChar, 255));

		}
		
		/// <summary>
		/// A row is deleted by its ReportItemID alone, after whatever parameters the base class
		/// adds.
		/// </summary>
		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
		{
			// Base Class Add Delete Parameters
			base.AddDeleteCommandParameters(deleteCommand);

			deleteCommand.Parameters.Add(base.DataObjectFactory.CreateCommandParameter("@ReportItemID", "ReportItemID", OleDbType.Integer));

		}
		
		
		/// <summary>
		/// Returns the base class's count plus the adapter's count. For example, 0 from the base
		/// and 3 saved rows gives 3.
		/// </summary>
		public override int Update(DataSet dataSetUpdate)
		{
			int returnValue = base.Update(dataSetUpdate);
			
			// Only InsertCommand is tested. The three commands are always assigned together below,
			// so a non-null insert command means the update and delete commands exist too.
			if (AdapterCommands.InsertCommand == null)
			{
				DbConnection.Open();
				
				// Insert Stored Procedure
				IDbCommand dbCommand;
				dbCommand = base.DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				dbCommand.CommandText = InsertCommandName;
				// FirstReturnedRecord copies the first row the procedure returns back into the
				// DataRow, so values set by the database reach the DataSet.
				dbCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				this.AddInsertCommandParameters(dbCommand);
				AdapterCommands.InsertCommand = dbCommand;
				
				// Update Stored Procedure
				dbCommand = base.DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				dbCommand.CommandText = UpdateCommandName;
				dbCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				this.AddUpdateCommandParameters(dbCommand);
				AdapterCommands.UpdateCommand = dbCommand;
				
				// Delete Stored Procedure
				dbCommand = base.DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				dbCommand.CommandText = DeleteCommandName;
				this.AddDeleteCommandParameters(dbCommand);
				AdapterCommands.DeleteCommand = dbCommand;
			}
			else
			{
				// Later calls reuse the cached commands but point them at the current connection
				// and transaction, which may differ from those the commands were built with.
				DbConnection.Open();
				
				AdapterCommands.InsertCommand.Connection = (IDbConnection) DbConnection.Connection;
				AdapterCommands.InsertCommand.Transaction = (IDbTransaction) DbConnection.Transaction;

				AdapterCommands.UpdateCommand.Connection = (IDbConnection) DbConnection.Connection;
				AdapterCommands.UpdateCommand.Transaction = (IDbTransaction) DbConnection.Transaction;

				AdapterCommands.DeleteCommand.Connection = (IDbConnection) DbConnection.Connection;
				AdapterCommands.DeleteCommand.Transaction = (IDbTransaction) DbConnection.Transaction;

			}
			// The finally block closes the connection whether or not the adapter's save throws.
			try
			{
				return returnValue + Adapter.Update(dataSetUpdate);
			}
			finally
			{
				DbConnection.Close();
			}
		}
		
		
		/// <summary>
		/// Sums the base class's fill count with the rows that the SelectAll procedure loads
		/// through LoadFromCommand.
		/// </summary>
		public override int Fill(DataSet dataSetFill)
		{
			int returnValue = base.Fill(dataSetFill);
					
			IDbCommand dbCommandSelect = base.DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			dbCommandSelect.CommandText = SelectAllCommandName;
			return returnValue + this.LoadFromCommand(dataSetFill, dbCommandSelect);
		}
		
		public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			if (queryDefinition == null)
			{
				throw new ArgumentNullException("queryDefinition");
			}
			
			// Create a command
			IDbCommand dbCommandSelect;
			// A text command; the query object writes the SQL and its parameters into it through
			// BuildCommand.
			dbCommandSelect = base.DataObjectFactory.CreateCommand(DbConnection, CommandType.Text);
						
			// An empty TableName is replaced with gp_tblReport_SelectAll on the caller's own Query
			// object, so the value stays set after this call.
			if (queryDefinition.TableName.Length == 0)
			{
				queryDefinition.TableName = "gp_tblReport_SelectAll";
			}
		
					
			// Build a command and add parameters
			queryDefinition.BuildCommand(dbCommandSelect);
			
			return this.LoadFromCommand(dataSetFill, dbCommandSelect);
		}

		public int FillByReportItemID(DataSet dataSetFill, System.Int32 ReportItemID)
		{
			
			// Stored Procedure
			IDbCommand dbCommandSelect;
			dbCommandSelect = base.DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			
			// Set the command text
			dbCommandSelect.CommandText = SelectByReportItemIDCommandName;
			
			// Add Parameters to Command		
			dbCommandSelect.Parameters.Add(base.DataObjectFactory.CreateCommandParameter("@ReportItemID", OleDbType.Integer, ReportItemID));

			return this.LoadFromCommand(dataSetFill, dbCommandSelect);
		}
	}
}

/*
 * Maps the tblReport table to stored procedures for writes and reads, and keeps the integer
 * ReportItemID key in the DataSet in step with the database after inserts. The constructor sets
 * the procedure names and the table mapping, prepares a text command that reads the last identity
 * value, and hooks a row-updated handler. Update builds or rebinds the insert, update and delete
 * commands, then runs the adapter. After each successful insert, the handler reads the new
 * identity on that insert's connection and transaction and writes it into the row. Read methods
 * build a new command per call: for all rows, for a free query, or for one of three columns.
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
/// DataAdapter Base class for the tblReport table
/// </summary>
public abstract class tblReportDataAdapterBase :DataAccessObject
{
	/// <summary>
	/// Each tblReport adapter has its own identity command, made by its constructor.
	/// </summary>
	private IDbCommand m_GetIdentityCommand = null;
		
	// Constructors
	public tblReportDataAdapterBase () :base() 
	{
		//Commands
	
		//Name of commands in the selectcommand
		InsertCommandName = "gp_tblReport_Insert";
		// Update and Fill copy these names, and the insert name above, into CommandText, so they
		// must be set before either is called.
		UpdateCommandName = "gp_tblReport_Update";
		DeleteCommandName = "gp_tblReport_Delete";
		SelectAllCommandName = "gp_tblReport_SelectAll";
				
		//Table Mappings
		Adapter.TableMappings.Add("Table", "tblReport");
		
		// Create the get identity command
		m_GetIdentityCommand = DataObjectFactory.CreateCommand(CommandType.Text);
		// @@IDENTITY returns the last identity value made on the current connection, which is why
		// the handler runs this query on the insert's connection and not on a separate one.
		m_GetIdentityCommand.CommandText = "SELECT @@IDENTITY";
		
		// Because the handler is hooked here, every adapter made by either constructor fills in
		// keys after inserts, with no extra step for the caller.
		RowUpdated += new RowUpdatedEventHandler(Adapter_RowUpdated);
	}
	
	/// <summary>
	/// The parameterless constructor runs first, so the identity command and the event hook exist
	/// before the connection is taken up.
	/// </summary>
	protected tblReportDataAdapterBase (DatabaseConnection dbconnection) :this()
	{
		this.UseConnectionAndTransaction(dbconnection);
	}
	
	// Overrides

	protected string SelectByReportItemIDCommandName = "gp_tblReport_SelectByReportItemID";
	/// <summary>
	/// These names are protected like the one above, so a subclass can point FillByCategoryID or
	/// FillByRuleID at other procedures.
	/// </summary>
	protected string SelectByCategoryIDCommandName = "gp_tblReport_SelectByCategoryID";
	protected string SelectByRuleIDCommandName = "gp_tblReport_SelectByRuleID";
	
	/// <summary>
	/// Runs after each row the adapter sends. Only inserts that succeeded (Status Continue) are
	/// handled, so failed or skipped rows, updates and deletes pass through untouched.
	/// </summary>
	private void Adapter_RowUpdated(object sender, System.Data.Common.RowUpdatedEventArgs e)
	{
		// Get the Identity and update the key field in the row
		if (e.Status == UpdateStatus.Continue && e.StatementType == StatementType.Insert)
		{
			// Bound to the insert's own connection and transaction at the moment of use.
			m_GetIdentityCommand.Connection = e.Command.Connection;
			// Setting the transaction as well lets the query run while a transaction is open on
			// that connection, and keeps the query inside it.
			m_GetIdentityCommand.Transaction = e.Command.Transaction;
			// The scalar is turned into an int through its text. For example, an identity of 42
			// becomes "42" and is stored as 42 in ReportItemID. A DBNull result has empty text,
			// which int.Parse rejects by throwing.
			e.Row["ReportItemID"] =  int.Parse(m_GetIdentityCommand.ExecuteScalar().ToString());
			// Accepting the row marks it unchanged, so the key written here is not taken as a new
			// edit to send on a later Update.
			e.Row.AcceptChanges();
		}		
	}	
	
	protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
	{
		// This returns the same CommonFactory factory the other adapter uses.
		return CommonFactory.CreateDataObjectFactory();
	}

	///<summary>
	/// Adds the input parameters to the Insert Command
	/// </summary>
	protected override void AddInsertCommandParameters(IDbCommand insertCommand)
	{
		// Parameters follow the base ones in positional order. ReportItemID is passed on insert as
		// well, even though the handler overwrites it with the identity afterwards.
		base.AddInsertCommandParameters(insertCommand);
		insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReportItemID", "ReportItemID", System.Data.OleDb.OleDbType.Integer));
		insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectID", "ObjectID", System.Data.OleDb.OleDbType.Integer));
		insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", System.Data.OleDb.OleDbType.VarWChar, 255));
		insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@CategoryID", "CategoryID", System.Data.OleDb.OleDbType.Integer));
		insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Summary", "Summary", System.Data.OleDb.OleDbType.VarWChar));
		// RuleID is limited to 50 characters here, matching the update command and FillByRuleID.
		insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@RuleID", "RuleID", System.Data.OleDb.OleDbType.VarWChar, 50));
		insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ParentName", "ParentName", System.Data.OleDb.OleDbType.VarWChar, 255));
		insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectName", "ObjectName", System.Data.OleDb.OleDbType.VarWChar, 255));
	}
	
	///<summary>
	/// Adds the input parameters to the Update Command
	/// </summary>
	protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
	{
		base.AddUpdateCommandParameters(updateCommand);
		// Only the key is sent in both versions: the original value finds the row, and the current
		// value is stored. For example, changing ReportItemID from 7 to 9 sends 7 then 9. The
		// other columns go in their current form only.
		updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReportItemIDOriginal", "ReportItemID", System.Data.OleDb.OleDbType.Integer, DataRowVersion.Original));
		updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReportItemID", "ReportItemID", System.Data.OleDb.OleDbType.Integer));
		updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectID", "ObjectID", System.Data.OleDb.OleDbType.Integer));
		updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", System.Data.OleDb.OleDbType.VarWChar, 255));
		updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@CategoryID", "CategoryID", System.Data.OleDb.OleDbType.Integer));
		updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Summary", "Summary", System.Data.OleDb.OleDbType.VarWChar));
		updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@RuleID", "RuleID", System.Data.OleDb.OleDbType.VarWChar, 50));
		updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ParentName", "ParentName", System.Data.OleDb.OleDbType.VarWChar, 255));
		updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectName", "ObjectName", System.Data.OleDb.OleDbType.VarWChar, 255));
	}
	
	///<summary>
	/// Adds the input parameters to the Delete Command
	/// </summary>
	protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
	{
		base.AddDeleteCommandParameters(deleteCommand);
		// Delete needs nothing but the key column.
		deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReportItemID", "ReportItemID", System.Data.OleDb.OleDbType.Integer));
	}
	

	public override int Update(DataSet dataSetUpdate)
	{
		// The base count is carried forward and added to what the inner adapter writes below.
		int currentRecordNum=base.Update(dataSetUpdate);
		
		// A null insert command means the three commands have never been built, since they are
		// always created together in this branch.
		if (AdapterCommands.InsertCommand == null)
		{
			DbConnection.Open();
			
			// Store Procedure strings with specific Name Strings and Return Table Where Clauses
			IDbCommand insertCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			insertCommand.CommandText = InsertCommandName;
			// The first returned record is copied back into the row before the handler above
			// assigns the identity.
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
			// Later calls reuse the cached commands but rebind them, because the connection or
			// transaction may have changed since they were built.
			DbConnection.Open();

			// Initalize the default connection
			AdapterCommands.InsertCommand.Connection = (IDbConnection) DbConnection.Connection;
			AdapterCommands.InsertCommand.Transaction = (IDbTransaction) DbConnection.Transaction;
			
			AdapterCommands.UpdateCommand.Connection = (IDbConnection) DbConnection.Connection;
			AdapterCommands.UpdateCommand.Transaction = (IDbTransaction) DbConnection.Transaction;

			AdapterCommands.DeleteCommand.Connection = (IDbConnection) DbConnection.Connection;
			AdapterCommands.DeleteCommand.Transaction = (IDbTransaction) DbConnection.Transaction;
		}
		
		try
		{	
			// The identity handler runs inside this call, once per inserted row.
			return currentRecordNum + Adapter.Update(dataSetUpdate);
		}
		finally
		{
			// This closes the connection even when a row update throws.
			DbConnection.Close();
		}
	}
	
	public override int Fill(DataSet dataSetFill)
	{
		// The result is the base count plus the rows the SelectAll procedure loads.
		int currentRecordNum=base.Fill(dataSetFill);
		
		IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
		selectCommand.CommandText = SelectAllCommandName;

		return currentRecordNum + LoadFromCommand(dataSetFill, selectCommand);
	}

	public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
	{
		// A null query throws before any command is created.
		if(queryDefinition==null)
			throw(new ArgumentNullException("queryDefinition"));
	
		IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.Text);
		
		// This writes the default view name into the caller's Query object, where it stays after
		// the call.
		if (queryDefinition.TableName.Length==0)
			queryDefinition.TableName = "viewtblReport";
		
		// The query writes its own SQL, hence the Text command type; only rows loaded here are
		// counted.
		queryDefinition.BuildCommand(selectCommand);
		return LoadFromCommand(dataSetFill, selectCommand);
	}
	
	public int FillByReportItemID(DataSet dataSetFill, Int32 ReportItemID)
	{
		IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
		selectCommand.CommandText = SelectByReportItemIDCommandName;
		// Each of these three reads binds one value to its own procedure and returns the count
		// that LoadFromCommand reports.
		selectCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReportItemID", System.Data.OleDb.OleDbType.Integer, ReportItemID));
		
		return LoadFromCommand(dataSetFill, selectCommand);
	}
	public int FillByCategoryID(DataSet dataSetFill, Int32 CategoryID)
	{
		IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
		selectCommand.CommandText = SelectByCategoryIDCommandName;
		selectCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@CategoryID", System.Data.OleDb.OleDbType.Integer, CategoryID));
		
		return LoadFromCommand(dataSetFill, selectCommand);
	}
	public int FillByRuleID(DataSet dataSetFill, String RuleID)
	{
		IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
		selectCommand.CommandText = SelectByRuleIDCommandName;
		selectCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@RuleID", System.Data.OleDb.OleDbType.VarWChar, 50, RuleID));
		
		return LoadFromCommand(dataSetFill, selectCommand);
	}
}
}

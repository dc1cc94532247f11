/*
 * Maps the schemaExtendedProperties table to stored procedures for insert, update and delete, and
 * loads query results into a DataSet. The constructor fixes the procedure names and the table
 * mapping. Update builds the three write commands on its first call and, on later calls, only
 * rebinds them to the current connection and transaction. A row is picked out by seven text
 * columns (three level type and name pairs, plus Name); delete matches on them and update sends
 * their original values, while Value is only ever written. Each read method builds a fresh command
 * and passes it to LoadFromCommand.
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
/// DataAdapter Base class for the schemaExtendedProperties table
/// </summary>
public abstract class schemaExtendedPropertiesDataAdapterBase :DataAccessObject
{
	// Constructors
	public schemaExtendedPropertiesDataAdapterBase () :base() 
	{
		//Commands
	
		//Name of commands in the selectcommand
		InsertCommandName = "gp_schemaExtendedProperties_Insert";
		// Together with the insert name above, these are the procedure names that Update and Fill
		// copy into CommandText, so they must be set before either runs; a subclass can reassign
		// them after this constructor.
		UpdateCommandName = "gp_schemaExtendedProperties_Update";
		DeleteCommandName = "gp_schemaExtendedProperties_Delete";
		SelectAllCommandName = "gp_schemaExtendedProperties_SelectAll";
				
		//Table Mappings
		Adapter.TableMappings.Add("Table", "schemaExtendedProperties");
	}
	
	/// <summary>
	/// Chaining to the parameterless constructor first means the names and table mapping exist
	/// before the given connection and transaction are taken up.
	/// </summary>
	protected schemaExtendedPropertiesDataAdapterBase (DatabaseConnection dbconnection) :this()
	{
		this.UseConnectionAndTransaction(dbconnection);
	}
	
	// Overrides

	protected string SelectByLevel0TypeAndLevel0NameAndLevel1TypeAndLevel1NameAndLevel2TypeAndLevel2NameAndNameCommandName = "gp_schemaExtendedProperties_SelectByLevel0TypeAndLevel0NameAndLevel1TypeAndLevel1NameAndLevel2TypeAndLevel2NameAndName";
	
	protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
	{
		// This is the same CommonFactory call the tblReport adapter makes, so both adapters create
		// their commands and parameters the same way.
		return CommonFactory.CreateDataObjectFactory();
	}
	

	///<summary>
	/// Adds the input parameters to the Insert Command
	/// </summary>
	protected override void AddInsertCommandParameters(IDbCommand insertCommand)
	{
		// The base parameters are added first and these follow them. The types are OleDbType, and
		// OLE DB binds stored-procedure parameters by position, not by name, so this order must
		// match the procedure's parameter list.
		base.AddInsertCommandParameters(insertCommand);
		// Each identifying column is bound as text of up to 255 characters and paired with the
		// like-named row column; Value, last, has no size given.
		insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Level0Type", "Level0Type", System.Data.OleDb.OleDbType.VarWChar, 255));
		insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Level0Name", "Level0Name", System.Data.OleDb.OleDbType.VarWChar, 255));
		insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Level1Type", "Level1Type", System.Data.OleDb.OleDbType.VarWChar, 255));
		insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Level1Name", "Level1Name", System.Data.OleDb.OleDbType.VarWChar, 255));
		insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Level2Type", "Level2Type", System.Data.OleDb.OleDbType.VarWChar, 255));
		insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Level2Name", "Level2Name", System.Data.OleDb.OleDbType.VarWChar, 255));
		insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", System.Data.OleDb.OleDbType.VarWChar, 255));
		insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Value", "Value", System.Data.OleDb.OleDbType.VarWChar));
	}
	
	///<summary>
	/// Adds the input parameters to the Update Command
	/// </summary>
	protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
	{
		// Same ordering rule as insert: base parameters first, then these in the procedure's
		// positional order.
		base.AddUpdateCommandParameters(updateCommand);
		// Each identifying column is sent twice: first as it stood when the row was read
		// (Original), then as it stands now. For example, a row whose Name went from A to B sends
		// @NameOriginal = A and @Name = B, so the procedure gets both the old key to find the row
		// and the new value to store.
		updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Level0TypeOriginal", "Level0Type", System.Data.OleDb.OleDbType.VarWChar, 255, DataRowVersion.Original));
		updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Level0Type", "Level0Type", System.Data.OleDb.OleDbType.VarWChar, 255));
		updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Level0NameOriginal", "Level0Name", System.Data.OleDb.OleDbType.VarWChar, 255, DataRowVersion.Original));
		updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Level0Name", "Level0Name", System.Data.OleDb.OleDbType.VarWChar, 255));
		updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Level1TypeOriginal", "Level1Type", System.Data.OleDb.OleDbType.VarWChar, 255, DataRowVersion.Original));
		updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Level1Type", "Level1Type", System.Data.OleDb.OleDbType.VarWChar, 255));
		updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Level1NameOriginal", "Level1Name", System.Data.OleDb.OleDbType.VarWChar, 255, DataRowVersion.Original));
		updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Level1Name", "Level1Name", System.Data.OleDb.OleDbType.VarWChar, 255));
		updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Level2TypeOriginal", "Level2Type", System.Data.OleDb.OleDbType.VarWChar, 255, DataRowVersion.Original));
		updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Level2Type", "Level2Type", System.Data.OleDb.OleDbType.VarWChar, 255));
		updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Level2NameOriginal", "Level2Name", System.Data.OleDb.OleDbType.VarWChar, 255, DataRowVersion.Original));
		updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Level2Name", "Level2Name", System.Data.OleDb.OleDbType.VarWChar, 255));
		updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@NameOriginal", "Name", System.Data.OleDb.OleDbType.VarWChar, 255, DataRowVersion.Original));
		updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", System.Data.OleDb.OleDbType.VarWChar, 255));
		// Value gets only a current-version parameter, because it is not one of the identifying
		// columns.
		updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Value", "Value", System.Data.OleDb.OleDbType.VarWChar));
	}
	
	///<summary>
	/// Adds the input parameters to the Delete Command
	/// </summary>
	protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
	{
		// Delete sends only the seven identifying columns; Value plays no part in choosing the row
		// to remove.
		base.AddDeleteCommandParameters(deleteCommand);
		deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Level0Type", "Level0Type", System.Data.OleDb.OleDbType.VarWChar, 255));
		deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Level0Name", "Level0Name", System.Data.OleDb.OleDbType.VarWChar, 255));
		deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Level1Type", "Level1Type", System.Data.OleDb.OleDbType.VarWChar, 255));
		deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Level1Name", "Level1Name", System.Data.OleDb.OleDbType.VarWChar, 255));
		deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Level2Type", "Level2Type", System.Data.OleDb.OleDbType.VarWChar, 255));
		deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Level2Name", "Level2Name", System.Data.OleDb.OleDbType.VarWChar, 255));
		deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", System.Data.OleDb.OleDbType.VarWChar, 255));
	}
	

	public override int Update(DataSet dataSetUpdate)
	{
		// The base class's count is kept and later added to the rows this adapter writes, so the
		// caller gets the total of both.
		int currentRecordNum=base.Update(dataSetUpdate);
		
		// The three commands are created together in the branch below, so a null insert command
		// means this adapter has not built any of them yet; after the first call, the else branch
		// reuses all three.
		if (AdapterCommands.InsertCommand == null)
		{
			// The connection is opened before any command is bound to it, and the finally block
			// below closes it.
			DbConnection.Open();
			
			// Store Procedure strings with specific Name Strings and Return Table Where Clauses
			IDbCommand insertCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			insertCommand.CommandText = InsertCommandName;
			// FirstReturnedRecord copies the first row the procedure returns back into the
			// DataRow, so values set by the database appear in the DataSet.
			insertCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
			AddInsertCommandParameters(insertCommand);
			AdapterCommands.InsertCommand = insertCommand;
			
			IDbCommand updateCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			updateCommand.CommandText = UpdateCommandName;
			// Results of updates flow back into the row the same way as results of inserts.
			updateCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
			AddUpdateCommandParameters(updateCommand);
			AdapterCommands.UpdateCommand = updateCommand;

			IDbCommand deleteCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			deleteCommand.CommandText = DeleteCommandName;
			// The delete command keeps the default UpdatedRowSource.
			AddDeleteCommandParameters(deleteCommand);
			AdapterCommands.DeleteCommand = deleteCommand;
		}
		else
		{
			// Cached commands still hold the connection and transaction from their last use, so
			// they are pointed at the current ones; otherwise they could run outside a transaction
			// the caller has begun since then.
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
			// Adapter.Update sends each added, changed or deleted row through the matching
			// command.
			return currentRecordNum + Adapter.Update(dataSetUpdate);
		}
		finally
		{
			// This runs even if a row fails, so the connection opened above does not stay open.
			DbConnection.Close();
		}
	}
	
	public override int Fill(DataSet dataSetFill)
	{
		// The result is the base class's rows plus those loaded by the SelectAll procedure; a new
		// command is made on every call.
		int currentRecordNum=base.Fill(dataSetFill);
		
		IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
		selectCommand.CommandText = SelectAllCommandName;

		return currentRecordNum + LoadFromCommand(dataSetFill, selectCommand);
	}

	public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
	{
		// A null query is rejected before any command is made.
		if(queryDefinition==null)
			throw(new ArgumentNullException("queryDefinition"));
	
		IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.Text);
		
		// An empty TableName is replaced on the caller's own Query object, so the view name stays
		// set on that object after the call.
		if (queryDefinition.TableName.Length==0)
			queryDefinition.TableName = "viewschemaExtendedProperties";
		
		// The Query object writes its own SQL into the command, which is why this command is Text
		// rather than StoredProcedure.
		queryDefinition.BuildCommand(selectCommand);
		// Unlike Fill, this count covers only the rows this command loads; no base result is
		// added.
		return LoadFromCommand(dataSetFill, selectCommand);
	}
	
	public int FillByLevel0TypeAndLevel0NameAndLevel1TypeAndLevel1NameAndLevel2TypeAndLevel2NameAndName(DataSet dataSetFill, String Level0Type, String Level0Name, String Level1Type, String Level1Name, String Level2Type, String Level2Name, String Name)
	{
		// Rows must match all seven identifying values; each argument is bound by value, in the
		// procedure's order, as text of up to 255 characters.
		IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
		// The procedure name is read from the protected field, so a subclass can point this method
		// at another procedure.
		selectCommand.CommandText = SelectByLevel0TypeAndLevel0NameAndLevel1TypeAndLevel1NameAndLevel2TypeAndLevel2NameAndNameCommandName;
		selectCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Level0Type", System.Data.OleDb.OleDbType.VarWChar, 255, Level0Type));
		selectCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Level0Name", System.Data.OleDb.OleDbType.VarWChar, 255, Level0Name));
		selectCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Level1Type", System.Data.OleDb.OleDbType.VarWChar, 255, Level1Type));
		selectCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Level1Name", System.Data.OleDb.OleDbType.VarWChar, 255, Level1Name));
		selectCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Level2Type", System.Data.OleDb.OleDbType.VarWChar, 255, Level2Type));
		selectCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Level2Name", System.Data.OleDb.OleDbType.VarWChar, 255, Level2Name));
		selectCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", System.Data.OleDb.OleDbType.VarWChar, 255, Name));
		
		return LoadFromCommand(dataSetFill, selectCommand);
	}
}
}

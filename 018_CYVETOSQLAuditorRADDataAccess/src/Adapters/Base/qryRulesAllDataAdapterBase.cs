/*
 * Moves rows of the qryRulesAll table between a DataSet and the database through named stored
 * procedures. The constructor sets the insert, update, delete and select-all procedure names and
 * maps the adapter's default source table to qryRulesAll. The Add*CommandParameters overrides bind
 * DataRow columns to procedure parameters. Update builds the three stored-procedure commands on
 * its first run. On later runs it only rebinds them to the current connection and transaction,
 * then lets the adapter write the changes. Fill runs the select-all procedure, and FillByQuery
 * runs a text command built from a Query object.
 */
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
	#region qryRulesAllDataAdapterBase
	/// <summary>
	/// File Version: 372c6c34-cfbe-44fe-87f3-76f9d17a947c
	/// Template:     CSharp.Code.DataAccess.DataAdapter.cst
	/// Arguments:    N/A
	/// </summary>
	public abstract class qryRulesAllDataAdapterBase : DataAccessObject
	{
		// Stored procedure command names
		protected string SelectByCommandName = "gp_qryRulesAll_SelectBy";
		#region Constructors
		/// <summary>
		/// Initializes a new instance of the <see cref="qryRulesAllDataAdapterBase"/> class.
		/// </summary>
		protected qryRulesAllDataAdapterBase(DatabaseConnection dbconnection):this()
		{
			// Runs after the parameterless constructor through this(), so the procedure names and
			// the table mapping are already set when the given connection and transaction are
			// taken over.
			UseConnectionAndTransaction(dbconnection);
		}

		/// <summary>
		/// Initializes a new instance of the <see cref="qryRulesAllDataAdapterBase"/> class.
		/// </summary>
		public qryRulesAllDataAdapterBase()
		{
			// This call is important or the adapter will
			// generate INSERT, UPDATE, and DELETE commands based
			// upon the last query called of which we mostly users
			// a stored procedure so we would want to call the correct
			// stored procedures for INSERT, UPDATE, and DELETE
			InsertCommandName = "gp_qryRulesAll_Insert";
			UpdateCommandName = "gp_qryRulesAll_Update";
			DeleteCommandName = "gp_qryRulesAll_Delete";
			// Fill runs the procedure named here; the other three names are read when Update first
			// builds its commands.
			SelectAllCommandName = "gp_qryRulesAll_SelectAll";

			// This will map the default table name to the table
			// name of what we are adapting in the database
			// table_NAME
			Adapter.TableMappings.Add("Table", "qryRulesAll");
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
			// The base parameters come first, then fourteen parameters, each bound to the DataRow
			// column of the same name. Keep this order in step with the procedure's parameter
			// list, because the parameters are added positionally.
			base.AddInsertCommandParameters (insertCommand);
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@HasToBeProcessed", "HasToBeProcessed", OleDbType.Boolean));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Title", "Title", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@CategoryName", "CategoryName", OleDbType.VarWChar, 50));
			// ReasonURL and Description get no size, unlike the other text columns, which are
			// capped at 50 or 255 characters.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReasonURL", "ReasonURL", OleDbType.VarWChar));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Description", "Description", OleDbType.VarWChar));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@RuleID", "RuleID", OleDbType.VarWChar, 50));
			// SmallInt is 16-bit, so a SortOrder outside -32768 to 32767 cannot be sent through
			// this parameter.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@SortOrder", "SortOrder", OleDbType.SmallInt));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@IsEnabled", "IsEnabled", OleDbType.Boolean));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@WizardDescription", "WizardDescription", OleDbType.VarWChar, 50));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ScriptActionDescription", "ScriptActionDescription", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@CategoryID", "CategoryID", OleDbType.Integer));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TotalTimes", "TotalTimes", OleDbType.Integer));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@SelectedTimes", "SelectedTimes", OleDbType.Integer));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ImplementedTimes", "ImplementedTimes", OleDbType.Integer));
		} // AddInsertCommandParameters
		
		/// <summary>
		/// Adds the update command parameters.
		/// </summary>
		protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
		{
			// The same fourteen parameters in the same order as the insert command. A column added
			// to or removed from one list needs the same change in the other.
			base.AddUpdateCommandParameters(updateCommand);
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@HasToBeProcessed", "HasToBeProcessed", OleDbType.Boolean));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Title", "Title", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@CategoryName", "CategoryName", OleDbType.VarWChar, 50));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReasonURL", "ReasonURL", OleDbType.VarWChar));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Description", "Description", OleDbType.VarWChar));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@RuleID", "RuleID", OleDbType.VarWChar, 50));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@SortOrder", "SortOrder", OleDbType.SmallInt));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@IsEnabled", "IsEnabled", OleDbType.Boolean));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@WizardDescription", "WizardDescription", OleDbType.VarWChar, 50));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ScriptActionDescription", "ScriptActionDescription", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@CategoryID", "CategoryID", OleDbType.Integer));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TotalTimes", "TotalTimes", OleDbType.Integer));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@SelectedTimes", "SelectedTimes", OleDbType.Integer));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ImplementedTimes", "ImplementedTimes", OleDbType.Integer));
		} // AddUpdateCommandParameters
		
		/// <summary>
		/// Adds the delete command parameters.
		/// </summary>
		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
		{
			// Adds nothing of its own, so the delete command carries only the parameters the base
			// adds.
			base.AddDeleteCommandParameters (deleteCommand);
		} // AddDeleteCommandParameters

		/// <summary>
		/// Updates the specified data set.
		/// </summary>
		public override int Update(DataSet dataSetUpdate)
		{
			// The base result is kept and added to the adapter's own count at the end.
			int returnValue = base.Update(dataSetUpdate);

			// A null insert command marks the first call. All three commands are built here once
			// and kept in AdapterCommands for later calls.
			if ( AdapterCommands.InsertCommand == null )
			{
				// Init
				DbConnection.Open();

				// Create Insert command
				IDbCommand insertCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				insertCommand.CommandText = InsertCommandName;
				// FirstReturnedRecord makes ADO.NET copy the first row the procedure returns back
				// into the DataRow, so values set by the database appear in the DataSet after the
				// write.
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
				// Unlike insert and update, the delete command leaves UpdatedRowSource at its
				// default.
				AddDeleteCommandParameters(deleteCommand);
				AdapterCommands.DeleteCommand = deleteCommand;
			}			
			else
			{
				// Commands built on an earlier call still point at the connection and transaction
				// of that time. Rebinding them here makes this update run in whatever DbConnection
				// holds now.
				DbConnection.Open();
				AdapterCommands.InsertCommand.Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.InsertCommand.Transaction = (IDbTransaction) DbConnection.Transaction;
				
				AdapterCommands.UpdateCommand.Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.UpdateCommand.Transaction = (IDbTransaction) DbConnection.Transaction;

				AdapterCommands.DeleteCommand.Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.DeleteCommand.Transaction = (IDbTransaction) DbConnection.Transaction;
			}
			
			// Adapter.Update runs the insert, update or delete command for each changed row, and
			// the finally block closes the connection even if one of them throws. Example: base
			// returns 0 and two rows changed, so 0 + 2 = 2 is returned.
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
			// Base rows are loaded first, then the select-all procedure's rows, and the two counts
			// are summed.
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
			// Checked first because the query object is dereferenced below.
			if (queryDefinition == null)
			{
				throw new System.ArgumentNullException ("queryDefinition");
			}

			// A text command, unlike the stored-procedure commands elsewhere; BuildCommand below
			// fills it from the query definition.
			IDbCommand command = DataObjectFactory.CreateCommand(DbConnection, CommandType.Text);

			// An empty table name falls back to qryRulesAll. The default is written into the
			// caller's Query object, so it stays set after this call.
			if (queryDefinition.TableName.Length == 0)
			{
				queryDefinition.TableName = "qryRulesAll";
			}

			queryDefinition.BuildCommand(command);

			// Unlike Fill, base.Fill is not called here, so only the rows from the built command
			// are counted.
			return LoadFromCommand(dataSetFill, command);
		}
		

	} // qryRulesAllDataAdapterBase
	#endregion
	
}

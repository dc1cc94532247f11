/*
 * Reads and writes trigger rows through named stored procedures. Each row holds owner, name, the
 * object the trigger belongs to, insert/update/delete flags, type, create date and script.
 * Construction sets the procedure names and maps the default source table to viewschemaTriggers.
 * On first use, Update builds insert, update and delete commands from the three parameter-list
 * overrides; after that it rebinds them to the current connection and transaction, then writes the
 * DataSet and closes the connection. Reads go through LoadFromCommand: select-all, a caller's
 * Query, or an owner and name pair.
 */
using System;
using System.Data;
using System.Data.SqlTypes;
using System.Data.OleDb;

using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;

using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
	public abstract class viewschemaTriggersDataAdapterBase : DataAccessObject
	{
		/// <summary>
		/// Read by FillByTriggerOwnerAndTriggerName; as a protected field, a subclass can point it
		/// at another procedure.
		/// </summary>
		protected string SelectByTriggerOwnerAndTriggerNameCommandName = "gp_viewschemaTriggers_SelectByTriggerOwnerAndTriggerName";	//name of the stored procedure

		#region Constructors
		/// <summary>
		/// Chains to the parameterless constructor so names and the mapping exist before the
		/// connection and transaction are taken over.
		/// </summary>
		protected viewschemaTriggersDataAdapterBase(DatabaseConnection dbconnection) : this()
		{
			UseConnectionAndTransaction(dbconnection);
		}

		public viewschemaTriggersDataAdapterBase() : base()
		{
			InsertCommandName = "gp_viewschemaTriggers_Insert";	//name of the stored procedure 
			UpdateCommandName = "gp_viewschemaTriggers_Update";	//name of the stored procedure 
			DeleteCommandName = "gp_viewschemaTriggers_Delete";	//name of the stored procedure 
			SelectAllCommandName = "gp_viewschemaTriggers_SelectAll";	//name of the stored procedure 

			// Ties the adapter's default "Table" result to the DataSet table viewschemaTriggers,
			// for both loading and writing.
			Adapter.TableMappings.Add("Table", "viewschemaTriggers");
		}
		#endregion

		#region CreateDataObjectFactory
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}
		#endregion

		#region AddInsertCommandParameters
		/// <summary>
		/// Eleven columns follow the base parameters, each bound by source-column name. CreateDate
		/// is DBTimeStamp and the three flags are Boolean. SQLScript is the only text parameter
		/// given no size; the others are 255 wide.
		/// </summary>
		protected override void AddInsertCommandParameters(IDbCommand insertCommand)
		{
			// first, add the command paramters from base class
			base.AddInsertCommandParameters(insertCommand);
			// Adding TriggerOwner
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TriggerOwner", "TriggerOwner", OleDbType.VarWChar, 255));
			// Adding TriggerName
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TriggerName", "TriggerName", OleDbType.VarWChar, 255));
			// Adding TriggerFor
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TriggerFor", "TriggerFor", OleDbType.VarWChar, 255));
			// Adding TriggerForOwner
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TriggerForOwner", "TriggerForOwner", OleDbType.VarWChar, 255));
			// Adding TriggerForName
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TriggerForName", "TriggerForName", OleDbType.VarWChar, 255));
			// Adding CreateDate
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@CreateDate", "CreateDate", OleDbType.DBTimeStamp));
			// Adding insert
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Insert", "Insert", OleDbType.Boolean));
			// Adding update
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Update", "Update", OleDbType.Boolean));
			// Adding delete
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Delete", "Delete", OleDbType.Boolean));
			// Adding type
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Type", "Type", OleDbType.VarWChar, 255));
			// Adding sQLScript
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@SQLScript", "SQLScript", OleDbType.VarWChar));
		}
		#endregion

		#region AddUpdateCommandParameters
		protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
		{	
			// first, add the command paramters from base class
			base.AddUpdateCommandParameters(updateCommand);
			// Adding TriggerOwnerOriginal
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TriggerOwnerOriginal", "TriggerOwner", OleDbType.VarWChar, 255, DataRowVersion.Original));
			// Adding TriggerOwner
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TriggerOwner", "TriggerOwner", OleDbType.VarWChar, 255));
			// Adding TriggerNameOriginal
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TriggerNameOriginal", "TriggerName", OleDbType.VarWChar, 255, DataRowVersion.Original));
			// Adding TriggerName
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TriggerName", "TriggerName", OleDbType.VarWChar, 255));
			// Adding TriggerFor
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TriggerFor", "TriggerFor", OleDbType.VarWChar, 255));
			// Adding TriggerForOwner
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TriggerForOwner", "TriggerForOwner", OleDbType.VarWChar, 255));
			// Adding TriggerForName
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TriggerForName", "TriggerForName", OleDbType.VarWChar, 255));
			// Adding CreateDate
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@CreateDate", "CreateDate", OleDbType.DBTimeStamp));
			// Adding insert
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Insert", "Insert", OleDbType.Boolean));
			// Adding update
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Update", "Update", OleDbType.Boolean));
			// Adding delete
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Delete", "Delete", OleDbType.Boolean));
			// Adding type
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Type", "Type", OleDbType.VarWChar, 255));
			// Adding sQLScript
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@SQLScript", "SQLScript", OleDbType.VarWChar));
		}
		#endregion

		#region AddDeleteCommandParameters
		/// <summary>
		/// Only owner and name are sent, the same pair the select-by procedure takes to pick out
		/// one trigger.
		/// </summary>
		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
		{	
			// first, add the command paramters from base class
			base.AddDeleteCommandParameters(deleteCommand);
			// Adding TriggerOwner
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TriggerOwner", "TriggerOwner", OleDbType.VarWChar, 255));
			// Adding TriggerName
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TriggerName", "TriggerName", OleDbType.VarWChar, 255));
		}
		#endregion

		#region Update
		public override int Update(DataSet dataSetUpdate)
		{
			int output = base.Update(dataSetUpdate);

			// Commands built in this branch stay in AdapterCommands, so every later call on the
			// same object goes to the rebinding branch.
			if (AdapterCommands.InsertCommand == null)	// we do not have any commands at this point, so create new ones
			{
				DbConnection.Open();
	
				// create command object, set the connection
				IDbCommand dbCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				dbCommand.CommandText = InsertCommandName;
				// The first record the procedure returns is copied back into the written DataRow,
				// for both inserts and updates.
				dbCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddInsertCommandParameters(dbCommand);
				AdapterCommands.InsertCommand = dbCommand;

				dbCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				dbCommand.CommandText = UpdateCommandName;
				dbCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddUpdateCommandParameters(dbCommand);
				AdapterCommands.UpdateCommand = dbCommand;

				dbCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				dbCommand.CommandText = DeleteCommandName;
				AddDeleteCommandParameters(dbCommand);
				AdapterCommands.DeleteCommand = dbCommand;
			}
			else // commands have been initialized in DataAccessObject, merely update the refs to connection and transaction
			{
				// Existing commands may still hold an earlier connection or transaction; pointing
				// them at the current ones keeps the write inside the caller's transaction.
				DbConnection.Open();
				AdapterCommands.InsertCommand.Connection = DbConnection.Connection;
				AdapterCommands.InsertCommand.Transaction = DbConnection.Transaction;
				AdapterCommands.UpdateCommand.Connection = DbConnection.Connection;
				AdapterCommands.UpdateCommand.Transaction = DbConnection.Transaction;
				AdapterCommands.DeleteCommand.Connection = DbConnection.Connection;
				AdapterCommands.DeleteCommand.Transaction = DbConnection.Transaction;
			}
			try
			{
				// The result is the base count plus the adapter's count, e.g. 0 + 2 for two
				// changed rows gives 2. The finally closes the connection whether or not the write
				// throws.
				return output + Adapter.Update(dataSetUpdate);
			}
			finally
			{
				DbConnection.Close();
			}
		}
		#endregion
	
		#region Fill
		public override int Fill(DataSet dataSetFill)
		{
			// The base Fill's count and the select-all procedure's count are summed, both loading
			// into the same DataSet.
			int output = base.Fill(dataSetFill);	// get the results from DataAccessObject
			IDbCommand dbCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			
			dbCommand.CommandText = SelectAllCommandName;
			return output + LoadFromCommand(dataSetFill, dbCommand);
		}
		#endregion

		#region FillByQuery
		public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			if (queryDefinition == null) 
				throw new ArgumentNullException("queryDefinition");
						
			IDbCommand dbCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.Text);
			// An empty TableName defaults to viewschemaTriggers and the caller's Query keeps that
			// value afterwards; a null TableName throws at this check.
			if (queryDefinition.TableName.Length == 0)
				queryDefinition.TableName = "viewschemaTriggers";
			queryDefinition.BuildCommand(dbCommand);
			
			return LoadFromCommand(dataSetFill, dbCommand);
		}
		#endregion	

		#region FillByTriggerOwnerAndTriggerName
		/// <summary>
		/// Unlike Fill, adds no base count and returns only LoadFromCommand's result. Owner and
		/// name are bound as fixed parameter values, not as DataRow columns.
		/// </summary>
		public int FillByTriggerOwnerAndTriggerName(DataSet dataSetFill, string TriggerOwner, string TriggerName)
		{

			IDbCommand dbCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			dbCommand.CommandText = SelectByTriggerOwnerAndTriggerNameCommandName;
			dbCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TriggerOwner", OleDbType.VarWChar, 255, TriggerOwner));
			dbCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TriggerName", OleDbType.VarWChar, 255, TriggerName));
			

			return LoadFromCommand(dataSetFill, dbCommand);
		}
		#endregion
	}
}

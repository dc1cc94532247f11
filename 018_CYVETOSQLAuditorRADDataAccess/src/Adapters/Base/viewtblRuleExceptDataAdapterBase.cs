using System;
using System.Data;
using System.Data.OleDb;
using System.Data.SqlClient;
using RAD.AppFramework;
using RAD.AppFramework.QueryObjects;
using RAD.AppFramework.Data;

using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
	/// <summary>
	/// These DataAdapterBase classes can be created ONLY by a stored procedure.
	/// They should only be created on a single table and contain access to all columns of that table.
	/// Otherwise they are of no use to us.
	/// 
	/// The base instances are given all the code for dealing with these columns so that only 
	/// an override of this class can be created to provide instance code.  For instance, this
	/// class cannot be instantiated because it is marked as "abstract".
	/// </summary>
	public abstract class viewtblRuleExceptDataAdapterBase : DataAccessObject
	{
		#region Constructors...
		/// <summary>
		/// Runs the parameterless constructor first, so command names and the table mapping exist
		/// before the connection and transaction are adopted.
		/// </summary>
		protected viewtblRuleExceptDataAdapterBase (DatabaseConnection dbconnection) : this() 
		{ 
			UseConnectionAndTransaction(dbconnection); 

		}
	
		protected string SelectByExceptIDCommandName = "gp_viewtblRuleExcept_SelectByExceptID";

		public viewtblRuleExceptDataAdapterBase ()
		{
			InsertCommandName = "gp_viewtblRuleExcept_Insert";
			UpdateCommandName = "gp_viewtblRuleExcept_Update";
			DeleteCommandName = "gp_viewtblRuleExcept_Delete";
			SelectAllCommandName = "gp_viewtblRuleExcept_SelectAll";

			// The default "Table" result set is loaded into the viewtblRuleExcept table of the
			// DataSet.
			Adapter.TableMappings.Add("Table", "viewtblRuleExcept");
		}
		#endregion

		#region Overrides of DataAccessObject...
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}

		#region Command Parameters...
		protected override void AddInsertCommandParameters(IDbCommand insertCommand)
		{
			base.AddInsertCommandParameters(insertCommand);
			// ExceptID and RuleID are strings of up to 50 characters, while ObjectID is an
			// integer.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ExceptID", "ExceptID", OleDbType.VarWChar, 50));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@RuleID", "RuleID", OleDbType.VarWChar, 50));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectID", "ObjectID", OleDbType.Integer));
		}

		protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
		{
			base.AddUpdateCommandParameters(updateCommand);
			// The original ExceptID lets the update procedure locate the row even after its
			// ExceptID was changed.
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ExceptIDOriginal", "ExceptID", OleDbType.VarWChar, 50, DataRowVersion.Original));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ExceptID", "ExceptID", OleDbType.VarWChar, 50));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@RuleID", "RuleID", OleDbType.VarWChar, 50));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectID", "ObjectID", OleDbType.Integer));
		}

		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
		{
			base.AddDeleteCommandParameters(deleteCommand);
			// A row is deleted by its ExceptID alone.
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ExceptID", "ExceptID", OleDbType.VarWChar, 50));
		}
		#endregion

		#region Database commands...
		/// <summary>
		/// Commands are built once and then reused; on later calls only their connection and
		/// transaction are swapped for the current ones.
		/// </summary>
		public override int Update(DataSet dataSetUpdate)
		{
			int rowsAffected = base.Update (dataSetUpdate);

			// If the AdapteCommands.InsertCommand is null, then no command have been created
			// since we were not able to do them via the Wizard (we don't have the GetIdentity command)
			// We provide these commands for the Insert and Update which don't do any result selecting
			if (AdapterCommands.InsertCommand == null)
			{
				// The connection is opened here and closed in the finally block below, whether or
				// not the update succeeds.
				DbConnection.Open();
				#region InsertCommand...
				IDbCommand insertCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				insertCommand.CommandText = InsertCommandName;
				// Any first row returned by the procedure is written back into the inserted
				// DataRow.
				insertCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddInsertCommandParameters(insertCommand);
				AdapterCommands.InsertCommand = insertCommand;
				#endregion
				#region UpdateCommand...
				IDbCommand updateCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				updateCommand.CommandText = UpdateCommandName;
				updateCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddUpdateCommandParameters(updateCommand);
				AdapterCommands.UpdateCommand = updateCommand;
				#endregion
				#region DeleteCommand...
				IDbCommand deleteCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				deleteCommand.CommandText = DeleteCommandName;
				AddDeleteCommandParameters(deleteCommand);
				AdapterCommands.DeleteCommand = deleteCommand;
				#endregion
			}
			else
			{
				DbConnection.Open();
				// Without this rebinding the commands would run on the connection and transaction
				// from their first use.
				AdapterCommands.InsertCommand.Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.InsertCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
				AdapterCommands.UpdateCommand.Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.UpdateCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
				AdapterCommands.DeleteCommand.Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.DeleteCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
			}
			try
			{
				return rowsAffected + Adapter.Update(dataSetUpdate);
			}
			finally
			{
				DbConnection.Close();
			}
		}
		#endregion

		#region Fill methods...
		public override int Fill(DataSet dataSetFill)
		{
			int rowsAffected = base.Fill (dataSetFill); 
			IDbCommand command = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			command.CommandText = SelectAllCommandName;
			// The count is the rows from the base Fill plus those loaded by the SelectAll
			// procedure.
			return rowsAffected + LoadFromCommand(dataSetFill, command);
		}
		#endregion

		#region FillByQuery...
		public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			if(queryDefinition == null)
				throw new ArgumentNullException("queryDefinition");

			IDbCommand command = DataObjectFactory.CreateCommand(DbConnection, CommandType.Text);
			// An empty table name defaults to viewtblRuleExcept, so the rows reach the mapped
			// table.
			if(queryDefinition.TableName.Length == 0)
			{
				queryDefinition.TableName = "viewtblRuleExcept";
			}
			queryDefinition.BuildCommand(command);
			return LoadFromCommand(dataSetFill, command);
		}
		#endregion
		#endregion

		#region FillBySelect methods...
		/// <summary>
		/// Loads the rows with the given ExceptID through a stored procedure; the ID is passed as a
		/// 50-character parameter.
		/// </summary>
		public int FillByExceptID(DataSet dataSetFill, string ExceptID)
		{
			IDbCommand command = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			command.CommandText = this.SelectByExceptIDCommandName;
			command.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ExceptID", OleDbType.VarWChar, 50, ExceptID));
			return LoadFromCommand(dataSetFill, command);
		}
		#endregion
	}
}

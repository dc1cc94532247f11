/*
 * Moves rows of the gp_schemaConstraints_SelectAll DataSet table to and from the database through
 * stored procedures, keyed on TableName, TableOwner and ConstraintName. The constructor sets the
 * procedure names and the table mapping. The three parameter methods bind each procedure parameter
 * to a column of the row being written. Update builds the insert, update and delete commands on
 * its first use, or moves the existing ones onto the current connection and transaction on later
 * uses, then runs the adapter. Fill, FillByQuery and the key lookup each build one command and
 * pass it to LoadFromCommand.
 */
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
	public abstract class gp_schemaConstraints_SelectAllDataAdapterBase : DataAccessObject
	{
		#region Constructors...
		/// <summary>
		/// Chains to the parameterless constructor first, so the procedure names and table mapping
		/// are set before UseConnectionAndTransaction binds the instance to the given connection.
		/// </summary>
		protected gp_schemaConstraints_SelectAllDataAdapterBase (DatabaseConnection dbconnection) : this() 
		{ 
			UseConnectionAndTransaction(dbconnection); 

		}
	
		/// <summary>
		/// Protected and not readonly, so a subclass can point the key lookup at another procedure
		/// before FillByTableNameAndTableOwnerAndConstraintName runs.
		/// </summary>
		protected string SelectByTableNameAndTableOwnerAndConstraintNameCommandName = "gp_gp_schemaConstraints_SelectAll_SelectByTableNameAndTableOwnerAndConstraintName";

		public gp_schemaConstraints_SelectAllDataAdapterBase ()
		{
			InsertCommandName = "gp_gp_schemaConstraints_SelectAll_Insert";
			UpdateCommandName = "gp_gp_schemaConstraints_SelectAll_Update";
			DeleteCommandName = "gp_gp_schemaConstraints_SelectAll_Delete";
			SelectAllCommandName = "gp_gp_schemaConstraints_SelectAll_SelectAll";

			// The adapter names its first result set "Table", and this mapping loads that result
			// into the DataSet table gp_schemaConstraints_SelectAll.
			Adapter.TableMappings.Add("Table", "gp_schemaConstraints_SelectAll");
		}
		#endregion

		#region Overrides of DataAccessObject...
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			// Commands and parameters in every method below come from DataObjectFactory, which is
			// built from the factory returned here.
			return CommonFactory.CreateDataObjectFactory();
		}

		#region Command Parameters...
		protected override void AddInsertCommandParameters(IDbCommand insertCommand)
		{
			base.AddInsertCommandParameters(insertCommand);
			// Each parameter takes its value from the named column of the row being inserted, so
			// the DataSet table needs columns with these exact names.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TableName", "TableName", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TableOwner", "TableOwner", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ConstraintName", "ConstraintName", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Text", "Text", OleDbType.VarWChar));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Checked", "Checked", OleDbType.Boolean));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Exclude", "Exclude", OleDbType.Boolean));
		}

		protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
		{
			base.AddUpdateCommandParameters(updateCommand);
			// The Original version carries the key as it was loaded, so the procedure can still
			// find the row after a key column was edited. The parameter after it carries the new
			// value.
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TableNameOriginal", "TableName", OleDbType.VarWChar, 255, DataRowVersion.Original));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TableName", "TableName", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TableOwnerOriginal", "TableOwner", OleDbType.VarWChar, 255, DataRowVersion.Original));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TableOwner", "TableOwner", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ConstraintNameOriginal", "ConstraintName", OleDbType.VarWChar, 255, DataRowVersion.Original));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ConstraintName", "ConstraintName", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Text", "Text", OleDbType.VarWChar));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Checked", "Checked", OleDbType.Boolean));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Exclude", "Exclude", OleDbType.Boolean));
		}

		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
		{
			base.AddDeleteCommandParameters(deleteCommand);
			// Delete passes only the three key columns, because those alone identify the row.
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TableName", "TableName", OleDbType.VarWChar, 255));
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TableOwner", "TableOwner", OleDbType.VarWChar, 255));
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ConstraintName", "ConstraintName", OleDbType.VarWChar, 255));
		}
		#endregion

		#region Database commands...
		public override int Update(DataSet dataSetUpdate)
		{
			// The base class runs its own update first, and its row count is added to the
			// adapter's count below.
			int rowsAffected = base.Update (dataSetUpdate);

			// If the AdapteCommands.InsertCommand is null, then no command have been created
			// since we were not able to do them via the Wizard (we don't have the GetIdentity command)
			// We provide these commands for the Insert and Update which don't do any result selecting
			if (AdapterCommands.InsertCommand == null)
			{
				// The connection is opened in both branches, and the finally block below closes it
				// once Adapter.Update returns or throws.
				DbConnection.Open();
				#region InsertCommand...
				IDbCommand insertCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				insertCommand.CommandText = InsertCommandName;
				// The first row the procedure returns is copied back into the DataRow, so values
				// set by the database show up in the DataSet.
				insertCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddInsertCommandParameters(insertCommand);
				// Once the commands are stored, every later call takes the else branch and reuses
				// them.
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
				// The cached commands still point at the connection and transaction of an earlier
				// call, so they are rebound to the current ones before the adapter runs.
				AdapterCommands.InsertCommand.Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.InsertCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
				AdapterCommands.UpdateCommand.Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.UpdateCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
				AdapterCommands.DeleteCommand.Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.DeleteCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
			}
			try
			{
				// Example: if the base update reports 0 rows and the adapter writes 2 inserts and
				// 1 delete, the result is 3.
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
			// The count from the base Fill is added to the rows loaded by the select-all
			// procedure.
			int rowsAffected = base.Fill (dataSetFill); 
			IDbCommand command = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			command.CommandText = SelectAllCommandName;
			return rowsAffected + LoadFromCommand(dataSetFill, command);
		}
		#endregion

		#region FillByQuery...
		public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			if(queryDefinition == null)
				throw new ArgumentNullException("queryDefinition");

			IDbCommand command = DataObjectFactory.CreateCommand(DbConnection, CommandType.Text);
			// An empty TableName is filled in on the caller's Query object itself, so the change
			// stays on that object after the call.
			if(queryDefinition.TableName.Length == 0)
			{
				queryDefinition.TableName = "gp_schemaConstraints_SelectAll";
			}
			queryDefinition.BuildCommand(command);
			return LoadFromCommand(dataSetFill, command);
		}
		#endregion
		#endregion

		#region FillBySelect methods...
		public int FillByTableNameAndTableOwnerAndConstraintName(DataSet dataSetFill, string TableName, string TableOwner, string ConstraintName)
		{
			IDbCommand command = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			command.CommandText = this.SelectByTableNameAndTableOwnerAndConstraintNameCommandName;
			// These parameters carry the argument values directly and are not bound to DataRow
			// columns.
			command.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TableName", OleDbType.VarWChar, 255, TableName));
			command.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TableOwner", OleDbType.VarWChar, 255, TableOwner));
			command.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ConstraintName", OleDbType.VarWChar, 255, ConstraintName));
			return LoadFromCommand(dataSetFill, command);
		}
		#endregion
	}
}

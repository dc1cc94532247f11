/*
 * Moves rows of the viewtblOptionsDataType DataSet table to and from the database through stored
 * procedures, keyed on the integer DataTypeID. It works like the other adapter bases, but it also
 * listens to RowUpdated. After each successful insert, that handler runs SELECT @@IDENTITY on the
 * insert's own connection and transaction and writes the result back into DataTypeID. The handler
 * relies on the constructor having created the identity command and subscribed to the event.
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
	public abstract class viewtblOptionsDataTypeDataAdapterBase : DataAccessObject
	{
		#region SetIdentity...
		/// <summary>
		/// Each instance has its own command, made by its constructor.
		/// </summary>
		private IDbCommand m_GetIdentityCommand;
		#endregion

		#region Constructors...
		/// <summary>
		/// Runs the parameterless constructor first, so the identity command and the RowUpdated
		/// handler exist before the connection is bound.
		/// </summary>
		protected viewtblOptionsDataTypeDataAdapterBase (DatabaseConnection dbconnection) : this() 
		{ 
			UseConnectionAndTransaction(dbconnection); 

		}
	
		/// <summary>
		/// Used by FillByDataTypeID, and a subclass can replace it.
		/// </summary>
		protected string SelectByDataTypeIDCommandName = "gp_viewtblOptionsDataType_SelectByDataTypeID";

		public viewtblOptionsDataTypeDataAdapterBase ()
		{
			InsertCommandName = "gp_viewtblOptionsDataType_Insert";
			UpdateCommandName = "gp_viewtblOptionsDataType_Update";
			DeleteCommandName = "gp_viewtblOptionsDataType_Delete";
			SelectAllCommandName = "gp_viewtblOptionsDataType_SelectAll";

			Adapter.TableMappings.Add("Table", "viewtblOptionsDataType");
			// The identity command is created without a connection. The handler gives it one on
			// each insert.
			m_GetIdentityCommand = DataObjectFactory.CreateCommand(CommandType.Text);
			// @@IDENTITY returns the last identity value made on the connection's session, so the
			// query must run on the same connection that did the insert.
			m_GetIdentityCommand.CommandText = "SELECT @@IDENTITY";
			// Without this subscription, inserted rows would keep whatever DataTypeID they held
			// before the insert.
			RowUpdated += new RowUpdatedEventHandler( Adapter_RowUpdated );
		}
		#endregion

		#region Adapter...
		private void Adapter_RowUpdated( object sender, System.Data.Common.RowUpdatedEventArgs e )
		{
			// Runs only for inserts the adapter will go on from. Updates, deletes and failed rows
			// are skipped.
			if (e.Status == UpdateStatus.Continue && e.StatementType == StatementType.Insert)
			{
				// Borrows the insert's connection and transaction, so the identity query is in the
				// same session and transaction and sees the new value.
				m_GetIdentityCommand.Connection = e.Command.Connection;
				m_GetIdentityCommand.Transaction = e.Command.Transaction;
				// The scalar is turned into text and parsed, so the value must read as a whole
				// number that fits in an int.
				e.Row["DataTypeID"] = int.Parse(m_GetIdentityCommand.ExecuteScalar().ToString());
				// Marks the row Unchanged, so writing the new key is not left as a pending change
				// that a later Update would send again.
				e.Row.AcceptChanges();
			}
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
			// DataTypeID is also passed on insert, and the RowUpdated handler overwrites it with
			// the identity value afterwards.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DataTypeID", "DataTypeID", OleDbType.Integer));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 32));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DataLength", "DataLength", OleDbType.SmallInt));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Changeable", "Changeable", OleDbType.Boolean));
		}

		protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
		{
			base.AddUpdateCommandParameters(updateCommand);
			// The original DataTypeID finds the stored row, and the current one comes in the next
			// parameter.
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DataTypeIDOriginal", "DataTypeID", OleDbType.Integer, DataRowVersion.Original));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DataTypeID", "DataTypeID", OleDbType.Integer));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 32));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DataLength", "DataLength", OleDbType.SmallInt));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Changeable", "Changeable", OleDbType.Boolean));
		}

		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
		{
			base.AddDeleteCommandParameters(deleteCommand);
			// Delete identifies the row by DataTypeID alone.
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DataTypeID", "DataTypeID", OleDbType.Integer));
		}
		#endregion

		#region Database commands...
		public override int Update(DataSet dataSetUpdate)
		{
			// The base class's row count is added to the adapter's count at the end.
			int rowsAffected = base.Update (dataSetUpdate);

			// If the AdapteCommands.InsertCommand is null, then no command have been created
			// since we were not able to do them via the Wizard (we don't have the GetIdentity command)
			// We provide these commands for the Insert and Update which don't do any result selecting
			if (AdapterCommands.InsertCommand == null)
			{
				DbConnection.Open();
				#region InsertCommand...
				IDbCommand insertCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				insertCommand.CommandText = InsertCommandName;
				// The first returned record is copied back into the row. For inserts, the identity
				// handler then sets DataTypeID.
				insertCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddInsertCommandParameters(insertCommand);
				AdapterCommands.InsertCommand = insertCommand;
				#endregion
				#region UpdateCommand...
				IDbCommand updateCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				updateCommand.CommandText = UpdateCommandName;
				updateCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddUpdateCommandParameters(updateCommand);
				// Once set, later calls skip building these commands and only rebind them.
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
				// The commands are rebound to the current connection and transaction before each
				// run, because they were built against an earlier one.
				AdapterCommands.InsertCommand.Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.InsertCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
				AdapterCommands.UpdateCommand.Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.UpdateCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
				AdapterCommands.DeleteCommand.Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.DeleteCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
			}
			try
			{
				// The connection opened above is closed in the finally block, whether the update
				// succeeds or throws.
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
			// The rows loaded by the select-all procedure are added to the count from the base
			// Fill.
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
			// An empty TableName defaults to viewtblOptionsDataType, and the change is made on the
			// caller's Query object.
			if(queryDefinition.TableName.Length == 0)
			{
				queryDefinition.TableName = "viewtblOptionsDataType";
			}
			queryDefinition.BuildCommand(command);
			return LoadFromCommand(dataSetFill, command);
		}
		#endregion
		#endregion

		#region FillBySelect methods...
		public int FillByDataTypeID(DataSet dataSetFill, int DataTypeID)
		{
			IDbCommand command = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			command.CommandText = this.SelectByDataTypeIDCommandName;
			// The id is passed by value, with no size and no DataRow column binding.
			command.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DataTypeID", OleDbType.Integer, DataTypeID));
			return LoadFromCommand(dataSetFill, command);
		}
		#endregion
	}
}

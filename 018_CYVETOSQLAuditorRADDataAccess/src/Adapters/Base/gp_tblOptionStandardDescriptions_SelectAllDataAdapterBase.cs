/*
 * Reads and writes rows of the gp_tblOptionStandardDescriptions_SelectAll table through stored
 * procedures, with an integer ID column as the key. The constructor fixes the procedure names, the
 * table mapping and an identity query. Update builds the insert, update and delete commands on its
 * first call, points them at the current connection and transaction on later calls, and then runs
 * the adapter while the connection is open. After each successful insert, a row-updated handler
 * reads the new identity value back into the row's ID. Fill, FillByQuery and FillByID load rows
 * through LoadFromCommand, using a select-all command, a caller-built command or a by-ID command.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Data.OleDb;
using System.Data.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
	public abstract class gp_tblOptionStandardDescriptions_SelectAllDataAdapterBase : global::RAD.AppFramework.Data.DataAccessObject
	{
		/// <summary>
		/// Calls the parameterless constructor first, so the command names, the table mapping and
		/// the identity command exist before the given connection and transaction are taken over.
		/// </summary>
		protected gp_tblOptionStandardDescriptions_SelectAllDataAdapterBase(global::RAD.AppFramework.Data.DatabaseConnection dbconnection) : this()
		{
			this.UseConnectionAndTransaction(dbconnection);
		}

		/// <summary>
		/// Each instance has its own command, created by its constructor.
		/// </summary>
		private		IDbCommand m_GetIdentityCommand;
		
		/// <summary>
		/// Protected and not readonly, so a derived class can assign another procedure name before
		/// FillByID reads it.
		/// </summary>
		protected	string			SelectByIDCommandName	=	"gp_gp_tblOptionStandardDescriptions_SelectAll_SelectByID";

		public		gp_tblOptionStandardDescriptions_SelectAllDataAdapterBase()
		{
			this.InsertCommandName	=	"gp_gp_tblOptionStandardDescriptions_SelectAll_Insert";
		
			this.UpdateCommandName	=	"gp_gp_tblOptionStandardDescriptions_SelectAll_Update";
		
			this.DeleteCommandName	=	"gp_gp_tblOptionStandardDescriptions_SelectAll_Delete";
		
			this.SelectAllCommandName	=	"gp_gp_tblOptionStandardDescriptions_SelectAll_SelectAll";
			
			// Maps the provider's default result name "Table" to this dataset table, so loaded and
			// saved rows go to gp_tblOptionStandardDescriptions_SelectAll rather than to a table
			// called Table.
			this.Adapter.TableMappings.Add("Table", "gp_tblOptionStandardDescriptions_SelectAll");
			
			m_GetIdentityCommand = DataObjectFactory.CreateCommand(CommandType.Text);
			// @@IDENTITY gives the last identity value made on the connection it runs on, so the
			// handler below runs it on the insert's own connection.
			m_GetIdentityCommand.CommandText = "SELECT @@IDENTITY";
			
			// The handler is attached once per instance, so every insert made through this
			// object's adapter gets its ID read back.
			this.RowUpdated += new global::RAD.AppFramework.Data.RowUpdatedEventHandler( Adapter_RowUpdated );
			
		}

		private void Adapter_RowUpdated(object sender, System.Data.Common.RowUpdatedEventArgs e)
		{
			
			// Rows that failed or were skipped, and all updates and deletes, are ignored; only a
			// successful insert has a new identity to fetch.
			if (e.Status == UpdateStatus.Continue && e.StatementType == StatementType.Insert)
			{
				// Borrowing the insert's connection and transaction makes the query see the value
				// that insert just created, even while the transaction is still uncommitted.
				m_GetIdentityCommand.Connection = e.Command.Connection;
				m_GetIdentityCommand.Transaction = e.Command.Transaction;
				// A scalar of 42 becomes ID 42 on the row. If the query returns DBNull, ToString
				// gives an empty string and int.Parse throws FormatException.
				e.Row["ID"] = int.Parse(m_GetIdentityCommand.ExecuteScalar().ToString());
				// Writing ID marks the row Modified; accepting changes makes 42 its original
				// value, so the row is not sent again as an update.
				e.Row.AcceptChanges();
			}

		}
		
		protected override global::RAD.AppFramework.Data.DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CYVETO.SQLAuditor.RAD.Common.CommonFactory.CreateDataObjectFactory();
		}
		
		protected override void AddInsertCommandParameters(IDbCommand insertCommand)
		{
			base.AddInsertCommandParameters(insertCommand);
		
				// Each parameter links a procedure parameter to a source column. StandardName is
				// sized to 50 characters, and Description is given no size.
				insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ID", "ID", OleDbType.Integer));
						
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@StandardName", "StandardName", OleDbType.VarWChar, 50));
				
				insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Description", "Description", OleDbType.VarWChar));
						
		}

		protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
		{
			base.AddUpdateCommandParameters(updateCommand);
		
			// @IDOriginal takes the ID as it was loaded, while @ID carries the current value, so
			// the procedure can still find a row whose ID was changed.
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@IDOriginal", "ID", OleDbType.Integer, DataRowVersion.Original));
				
				updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ID", "ID", OleDbType.Integer));
						
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@StandardName", "StandardName", OleDbType.VarWChar, 50));
				
				updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Description", "Description", OleDbType.VarWChar));
						
		}
		
		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
		{
			base.AddDeleteCommandParameters(deleteCommand);
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ID", "ID", OleDbType.Integer));
		}
		
		public override int Update(DataSet dataSetUpdate)
		{
			int	baseResult	=	base.Update(dataSetUpdate);
			
			// A null insert command means no commands have been built yet, because the first
			// branch assigns all three together.
			if (this.AdapterCommands.InsertCommand == null)
			{
				this.DbConnection.Open();

				IDbCommand	insertCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
				insertCommand.CommandText = this.InsertCommandName;
				// The first record the procedure returns is copied back into the row's columns.
				insertCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddInsertCommandParameters(insertCommand);
				this.AdapterCommands.InsertCommand = insertCommand;
			
				IDbCommand	updateCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
				updateCommand.CommandText = this.UpdateCommandName;
				updateCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddUpdateCommandParameters(updateCommand);
				this.AdapterCommands.UpdateCommand = updateCommand;
			
				IDbCommand	deleteCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
				deleteCommand.CommandText = this.DeleteCommandName;
				AddDeleteCommandParameters(deleteCommand);
				this.AdapterCommands.DeleteCommand = deleteCommand;
				
			}
			else
			{
				this.DbConnection.Open();

				// The stored commands may still point at an earlier connection or transaction, so
				// each one is given the current pair before the adapter runs.
				this.AdapterCommands.InsertCommand.Connection = (IDbConnection)this.DbConnection.Connection;
				this.AdapterCommands.InsertCommand.Transaction = (IDbTransaction)this.DbConnection.Transaction;
				this.AdapterCommands.UpdateCommand.Connection = (IDbConnection)this.DbConnection.Connection;
				this.AdapterCommands.UpdateCommand.Transaction = (IDbTransaction)this.DbConnection.Transaction;
				this.AdapterCommands.DeleteCommand.Connection = (IDbConnection)this.DbConnection.Connection;
				this.AdapterCommands.DeleteCommand.Transaction = (IDbTransaction)this.DbConnection.Transaction;
			}
			
			try
			{
				
			// The result is the base class's count plus the rows the adapter itself affected.
			return baseResult + this.Adapter.Update(dataSetUpdate);
			}
			finally
			{
				// Runs even when the adapter throws, so the connection opened above is always
				// closed.
				this.DbConnection.Close();
			}
		
		}
		
		public override int Fill(DataSet dataSetFill)
		{
			int	baseResult	=	base.Fill(dataSetFill);
			
			IDbCommand	selectAllCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
			selectAllCommand.CommandText = this.SelectAllCommandName;

			return baseResult + this.LoadFromCommand(dataSetFill, selectAllCommand);
		}
		
		public override int FillByQuery(DataSet dataSetFill, global::RAD.AppFramework.QueryObjects.Query queryDefinition)
		{
			if(queryDefinition == null)
			{
				throw new ArgumentNullException("queryDefinition");
			}
		
			IDbCommand	command = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.Text);
			
			if(queryDefinition.TableName.Length == 0)
			{
				// Fills in an empty table name on the caller's own query object, so that object
				// keeps this name after the call.
				queryDefinition.TableName = "gp_tblOptionStandardDescriptions_SelectAll";
			}
			
			queryDefinition.BuildCommand(command);

			return this.LoadFromCommand(dataSetFill, command);
		}

		public int FillByID(DataSet dataSetFill, int ID)
		{
			IDbCommand	command = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
			command.CommandText = this.SelectByIDCommandName;
				// The ID is bound by value, so each call builds a new command carrying its own
				// key.
				command.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@ID", OleDbType.Integer, ID));
						return this.LoadFromCommand(dataSetFill, command);
		}

		
	}
}

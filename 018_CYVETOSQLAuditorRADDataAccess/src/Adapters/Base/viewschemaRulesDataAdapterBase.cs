/*
 * Moves viewschemaRules rows (Name, Owner, CreateDate, Text, SQLScript) between a DataSet and the
 * gp_viewschemaRules stored procedures, where rows are keyed by the Name and Owner pair. Update
 * builds the insert, update and delete commands on its first call and keeps them in
 * AdapterCommands. Later calls only rebind those commands to the current connection and
 * transaction, then close the connection when the adapter finishes. The update command sends both
 * the original and the current key values, so a row whose key was changed can still be found. Rows
 * can be loaded all at once, through a query object, or by one Name and Owner pair.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using RAD.AppFramework;
using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
	public abstract class viewschemaRulesDataAdapterBase : DataAccessObject
	{

		/// <summary>
		/// Read by FillByNameAndOwner; because it is a protected field, a subclass can point that
		/// method at another procedure.
		/// </summary>
		protected string SelectByNameAndOwnerCommandName = "gp_viewschemaRules_SelectByNameAndOwner";

		/// <summary>
		/// Chains to the parameterless constructor first, so the command names and the table
		/// mapping exist before the connection and transaction are bound.
		/// </summary>
		protected viewschemaRulesDataAdapterBase(DatabaseConnection dbconnection) : this()
		{
			this.UseConnectionAndTransaction(dbconnection);
		}

		public viewschemaRulesDataAdapterBase()
		{
			InsertCommandName = "gp_viewschemaRules_Insert";
			UpdateCommandName = "gp_viewschemaRules_Update";
			DeleteCommandName = "gp_viewschemaRules_Delete";
			SelectAllCommandName = "gp_viewschemaRules_SelectAll";
			// The first result set, named "Table" by default, is loaded into and saved from the
			// DataTable named viewschemaRules.
			this.Adapter.TableMappings.Add("Table", "viewschemaRules");
		}

		override protected DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return  CommonFactory.CreateDataObjectFactory();
		}

		override protected void AddInsertCommandParameters(System.Data.IDbCommand insertCommand)
		{
			base.AddInsertCommandParameters(insertCommand);
			
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", System.Data.OleDb.OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Owner", "Owner", System.Data.OleDb.OleDbType.VarWChar, 255));
			// CreateDate is sent as a database timestamp. Text is declared as up to 255
			// characters, while SQLScript is given no size.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@CreateDate", "CreateDate", System.Data.OleDb.OleDbType.DBTimeStamp));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Text", "Text", System.Data.OleDb.OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@SQLScript", "SQLScript", System.Data.OleDb.OleDbType.VarWChar));
		}

		override protected void AddUpdateCommandParameters(System.Data.IDbCommand updateCommand)
		{
			base.AddUpdateCommandParameters(updateCommand);
			
			// The Original version sends the key as it was when loaded. If a row's Name changes
			// from "A" to "B", @NameOriginal carries "A" to find the row and @Name carries "B" to
			// store.
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@NameOriginal", "Name", System.Data.OleDb.OleDbType.VarWChar, 255, System.Data.DataRowVersion.Original));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", System.Data.OleDb.OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@OwnerOriginal", "Owner", System.Data.OleDb.OleDbType.VarWChar, 255, System.Data.DataRowVersion.Original));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Owner", "Owner", System.Data.OleDb.OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@CreateDate", "CreateDate", System.Data.OleDb.OleDbType.DBTimeStamp));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Text", "Text", System.Data.OleDb.OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@SQLScript", "SQLScript", System.Data.OleDb.OleDbType.VarWChar));
		}

		override protected void AddDeleteCommandParameters(System.Data.IDbCommand deleteCommand)
		{
			base.AddDeleteCommandParameters(deleteCommand);
			
			// The delete procedure gets only the key pair, the same Name and Owner that
			// FillByNameAndOwner selects by.
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", System.Data.OleDb.OleDbType.VarWChar, 255));
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Owner", "Owner", System.Data.OleDb.OleDbType.VarWChar, 255));
		   
		}
		
		public override int Update(DataSet dataSetUpdate)
		{
			

			// The base count is added to the rows Adapter.Update applies, so the result is their
			// sum.
			int totalRowsAffected = base.Update(dataSetUpdate);
			// A null insert command means the commands were never built. All three are created
			// together, which lets the else branch rebind each one without null checks.
			if (AdapterCommands.InsertCommand == null)
			{
				DbConnection.Open();
				System.Data.IDbCommand insertCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				insertCommand.CommandText = InsertCommandName;
				// FirstReturnedRecord copies the first row the procedure returns into the DataRow,
				// so database-set values reach the DataSet after an insert or update.
				insertCommand.UpdatedRowSource = System.Data.UpdateRowSource.FirstReturnedRecord;
				AddInsertCommandParameters(insertCommand);
				AdapterCommands.InsertCommand = insertCommand;

				System.Data.IDbCommand updateCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				updateCommand.CommandText = UpdateCommandName;
				updateCommand.UpdatedRowSource = System.Data.UpdateRowSource.FirstReturnedRecord;
				AddUpdateCommandParameters(updateCommand);
				AdapterCommands.UpdateCommand = updateCommand;
				
				System.Data.IDbCommand deleteCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				deleteCommand.CommandText = DeleteCommandName;
				AddDeleteCommandParameters(deleteCommand);
				AdapterCommands.DeleteCommand = deleteCommand;
			}
			else
			{
				// Reused commands keep the connection and transaction of their earlier call, so
				// each is pointed at the ones DbConnection holds now.
				DbConnection.Open();
				AdapterCommands.InsertCommand.Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.InsertCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
				AdapterCommands.UpdateCommand.Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.UpdateCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
				AdapterCommands.DeleteCommand.Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.DeleteCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
			}

			try
			{
				return totalRowsAffected + this.Adapter.Update(dataSetUpdate);
			}
			finally
			{
				// Closes the connection opened above whether Adapter.Update succeeds or throws.
				DbConnection.Close();
			}
		   
		}

		public override int Fill(DataSet dataSetFill)
		{
			// The result is the base Fill count plus the count LoadFromCommand returns for the
			// select-all procedure.
			int totalRowsAffected = base.Fill(dataSetFill);

			System.Data.IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			selectCommand.CommandText = SelectAllCommandName;

			return totalRowsAffected + LoadFromCommand(dataSetFill, selectCommand);
		}

		public override int FillByQuery(DataSet dataSetFill, global::RAD.AppFramework.QueryObjects.Query queryDefinition)
		{

			if (queryDefinition == null)
			{
				throw new ArgumentNullException("queryDefinition");
			}
			
			System.Data.IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.Text);

			// An empty table name defaults to viewschemaRules before BuildCommand runs. The
			// assignment changes the caller's query object.
			if (queryDefinition.TableName.Length == 0)
			{
				queryDefinition.TableName = "viewschemaRules";
			}

			queryDefinition.BuildCommand(selectCommand);

			return LoadFromCommand(dataSetFill, selectCommand);
		}

		public int FillByNameAndOwner(DataSet dataSetFill, System.String Name,System.String Owner)
		{
		
			// Name and Owner are passed as fixed values, not as bindings to DataRow columns, each
			// declared as up to 255 characters.
			System.Data.IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			selectCommand.CommandText = SelectByNameAndOwnerCommandName;
			
			selectCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", System.Data.OleDb.OleDbType.VarWChar, 255, Name));
			selectCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Owner", System.Data.OleDb.OleDbType.VarWChar, 255, Owner));
		  
			return LoadFromCommand(dataSetFill, selectCommand);
		}
	}
}

/*
 * Loads and saves rows of the qryValidateTableName table through stored procedures, with an
 * optional query-built text select. The constructor sets the procedure names and maps the default
 * source table. Update builds the three commands once, and later calls only rebind them to the
 * current connection and transaction. The fill methods hand fresh commands to LoadFromCommand. No
 * key is written back after inserts, and the only columns this class sends are Name and Summary.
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
	
	
	
	public abstract class qryValidateTableNameDataAdapterBase : DataAccessObject
	{	
		
		/// <summary>
		/// Chains to the parameterless constructor so the command names and the table mapping are
		/// set before the given connection and transaction are adopted.
		/// </summary>
		protected qryValidateTableNameDataAdapterBase(DatabaseConnection dbconnection) : this()
		{
			this.UseConnectionAndTransaction(dbconnection);
		}
		
		protected string SelectByCommandName = "gp_qryValidateTableName_SelectBy";
		
		public qryValidateTableNameDataAdapterBase() : base()
		{
			
			

			base.InsertCommandName = "gp_qryValidateTableName_Insert";

			base.UpdateCommandName = "gp_qryValidateTableName_Update";

			base.DeleteCommandName = "gp_qryValidateTableName_Delete";

			base.SelectAllCommandName = "gp_qryValidateTableName_SelectAll";
			
			
			// Maps the default source table name "Table" to qryValidateTableName, so fills and
			// saves use that DataSet table.
			base.Adapter.TableMappings.Add("Table", "qryValidateTableName");
		}
		
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}
		
		protected override void AddInsertCommandParameters(IDbCommand insertCommand)
		{
			// Base Class Insert Parameters
			base.AddInsertCommandParameters(insertCommand);


			
			// Name and Summary are both sent as 255-wide text, in the same order for insert and
			// update.
			insertCommand.Parameters.Add(base.DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 255));
			
			insertCommand.Parameters.Add(base.DataObjectFactory.CreateCommandParameter("@Summary", "Summary", OleDbType.VarWChar, 255));
			
		}
		
		protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
		{
			// Base Class Update Parameters
			base.AddUpdateCommandParameters(updateCommand);


			
			// No Original-version parameter is added here; the update procedure gets only the
			// current Name and Summary values plus whatever the base class supplies.
			updateCommand.Parameters.Add(base.DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 255));
			
			updateCommand.Parameters.Add(base.DataObjectFactory.CreateCommandParameter("@Summary", "Summary", OleDbType.VarWChar, 255));

		}
		
		/// <summary>
		/// Adds no parameters of its own, so the delete procedure receives only what the base class
		/// supplies.
		/// </summary>
		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
		{
			// Base Class Add Delete Parameters
			base.AddDeleteCommandParameters(deleteCommand);

		}
		
		
		public override int Update(DataSet dataSetUpdate)
		{
			int returnValue = base.Update(dataSetUpdate);
			
			// The first call builds all three commands. Later calls take the else branch and only
			// rebind them.
			if (AdapterCommands.InsertCommand == null)
			{
				DbConnection.Open();
				
				// Insert Stored Procedure
				IDbCommand dbCommand;
				dbCommand = base.DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				dbCommand.CommandText = InsertCommandName;
				// FirstReturnedRecord copies the procedure's first returned row back into the
				// saved DataRow.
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
				DbConnection.Open();
				
				AdapterCommands.InsertCommand.Connection = (IDbConnection) DbConnection.Connection;
				AdapterCommands.InsertCommand.Transaction = (IDbTransaction) DbConnection.Transaction;

				AdapterCommands.UpdateCommand.Connection = (IDbConnection) DbConnection.Connection;
				AdapterCommands.UpdateCommand.Transaction = (IDbTransaction) DbConnection.Transaction;

				AdapterCommands.DeleteCommand.Connection = (IDbConnection) DbConnection.Connection;
				AdapterCommands.DeleteCommand.Transaction = (IDbTransaction) DbConnection.Transaction;

			}
			try
			{
				// Adds the base class's count to the adapter's count; the finally block closes the
				// connection even when the save throws.
				return returnValue + Adapter.Update(dataSetUpdate);
			}
			finally
			{
				DbConnection.Close();
			}
		}
		
		
		public override int Fill(DataSet dataSetFill)
		{
			// Sums the base class's fill count with the rows that the SelectAll procedure loads.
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
			dbCommandSelect = base.DataObjectFactory.CreateCommand(DbConnection, CommandType.Text);
						
			if (queryDefinition.TableName.Length == 0)
			{
				// An empty TableName defaults to qryValidateTableName, set on the caller's Query
				// object itself.
				queryDefinition.TableName = "qryValidateTableName";
			}
		
					
			// Build a command and add parameters
			queryDefinition.BuildCommand(dbCommandSelect);
			
			return this.LoadFromCommand(dataSetFill, dbCommandSelect);
		}
	}
}

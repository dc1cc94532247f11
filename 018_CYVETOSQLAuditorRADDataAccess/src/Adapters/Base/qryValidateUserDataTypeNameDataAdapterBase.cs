/*
 * Reads and writes the qryValidateUserDataTypeName view through stored procedures whose names are
 * derived from the view, building on DataAccessObject. The constructor sets the procedure names
 * and maps the default "Table" result to the view name. A second constructor also binds a caller's
 * connection and transaction. Fill runs the select-all procedure and FillByQuery runs SQL built
 * from a Query object. Update lazily creates insert, update and delete commands from the parameter
 * overrides, then reuses them with the current connection.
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
	/// Data Access Adapter to access the qryValidateUserDataTypeName database view.
	/// </summary>
	public abstract class qryValidateUserDataTypeNameDataAdapterBase : DataAccessObject
	{
		#region Constructors

		/// <summary>
		/// Used internally to keep consistent the use of transactions and custom database connections.
		/// Constructor.
		/// </summary>
		/// <param name="dbconnection">
		/// Database Connection to use for the Conntection. 
		/// When Transaction is Empty the Transaction will be retrieved from it.
		/// </param>
		protected qryValidateUserDataTypeNameDataAdapterBase(DatabaseConnection dbconnection) : this()
		{
			// Chained after the parameterless constructor, so names and mapping exist before the
			// connection and transaction are taken from dbconnection.
			this.UseConnectionAndTransaction(dbconnection);
		}


		/// <summary>
		/// Constructor
		/// </summary>
		public qryValidateUserDataTypeNameDataAdapterBase() : base()
		{
			this.InsertCommandName = "gp_qryValidateUserDataTypeName_Insert";
			this.UpdateCommandName = "gp_qryValidateUserDataTypeName_Update";
			this.DeleteCommandName = "gp_qryValidateUserDataTypeName_Delete";
						this.SelectAllCommandName = "gp_qryValidateUserDataTypeName_SelectAll";
						// Maps the adapter's default result name "Table" to a DataTable called
						// qryValidateUserDataTypeName in the target DataSet.
						this.Adapter.TableMappings.Add("Table", "qryValidateUserDataTypeName");
		}
		#endregion

		protected string SelectByCommandName = "gp_qryValidateUserDataTypeName_SelectBy";

		#region Database Access Methods


		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}
		
		/// <summary>
		/// After the base parameters, adds Name and Summary, each tied to the column of the same
		/// name as a Unicode string of up to 255 characters.
		/// </summary>
		protected override void AddInsertCommandParameters(IDbCommand insertCommand)
		{
			// Add base table fields parameters.
			base.AddInsertCommandParameters(insertCommand);
			
			insertCommand.Parameters.Add(
				this.DataObjectFactory.CreateCommandParameter(
				"@Name", "Name", OleDbType.VarWChar, 255));
			
			insertCommand.Parameters.Add(
				this.DataObjectFactory.CreateCommandParameter(
				"@Summary", "Summary", OleDbType.VarWChar, 255));
		}
		
		protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
		{
			// Add base table fields parameters.
			base.AddUpdateCommandParameters(updateCommand);
			
			updateCommand.Parameters.Add(
				this.DataObjectFactory.CreateCommandParameter(
				"@Name", "Name", OleDbType.VarWChar, 255));
			
			updateCommand.Parameters.Add(
				this.DataObjectFactory.CreateCommandParameter(
				"@Summary", "Summary", OleDbType.VarWChar, 255));
		}

		/// <summary>
		/// No view columns are added here; the delete procedure gets only the base parameters.
		/// </summary>
		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
		{
			// Add base table fields parameters.
			base.AddDeleteCommandParameters(deleteCommand);
		}

		/// <summary>
		/// The result is base.Update's count plus Adapter.Update's. The first call finds
		/// InsertCommand null and creates all three procedure commands. Later calls rebind the
		/// stored commands to the connection and transaction current at that time.
		/// </summary>
		public override int Update(DataSet dataSetUpdate)
		{
			int returnVal = base.Update(dataSetUpdate);
			
			if(this.AdapterCommands.InsertCommand == null)
			{
				this.DbConnection.Open();
				IDbCommand commandInsert = base.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
				commandInsert.CommandText = this.InsertCommandName;
				// With FirstReturnedRecord, the first row the insert procedure returns is written
				// back into the inserted DataRow.
				commandInsert.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddInsertCommandParameters(commandInsert);
				this.AdapterCommands.InsertCommand = commandInsert;
				
				IDbCommand commandUpdate = base.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
				commandUpdate.CommandText = this.UpdateCommandName;
				commandUpdate.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddUpdateCommandParameters(commandUpdate);
				this.AdapterCommands.UpdateCommand = commandUpdate;
				
				IDbCommand commandDelete = base.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
				commandDelete.CommandText = this.DeleteCommandName;
				AddDeleteCommandParameters(commandDelete);
				this.AdapterCommands.DeleteCommand = commandDelete;
			}
			else
			{
				this.DbConnection.Open();
				this.AdapterCommands.InsertCommand.Connection = (IDbConnection)this.DbConnection.Connection;
				this.AdapterCommands.InsertCommand.Transaction = (IDbTransaction)this.DbConnection.Transaction;
				
				this.AdapterCommands.UpdateCommand.Connection = (IDbConnection)this.DbConnection.Connection;
				this.AdapterCommands.UpdateCommand.Transaction = (IDbTransaction)this.DbConnection.Transaction;
				
				this.AdapterCommands.DeleteCommand.Connection = (IDbConnection)this.DbConnection.Connection;
				this.AdapterCommands.DeleteCommand.Transaction = (IDbTransaction)this.DbConnection.Transaction;
			}
			// Closing in finally releases the connection opened above whether or not
			// Adapter.Update succeeds.
			try
			{
				return returnVal + this.Adapter.Update(dataSetUpdate);
			}
			finally
			{
				this.DbConnection.Close();
			}
		}

			
		/// <summary>
		/// Adds the rows loaded by the select-all procedure to the count from base.Fill.
		/// </summary>
		public override int Fill(DataSet dataSetFill)
		{
			int returnVal = base.Fill(dataSetFill);
			IDbCommand selectCommand = base.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
			selectCommand.CommandText = this.SelectAllCommandName;
			return returnVal + base.LoadFromCommand(dataSetFill, selectCommand);
		}
		
		/// <summary>
		/// Rejects a null query with ArgumentNullException. A blank TableName is replaced with the
		/// view name on the passed Query object itself, before BuildCommand fills in the command
		/// text.
		/// </summary>
		public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			if(queryDefinition == null)
			{
				throw new ArgumentNullException("queryDefinition");
			}
				
			IDbCommand selectCommand = base.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.Text);

			if(queryDefinition.TableName.Length == 0)
			{
				queryDefinition.TableName = "qryValidateUserDataTypeName";
			}

			queryDefinition.BuildCommand(selectCommand);

			return base.LoadFromCommand(dataSetFill, selectCommand);
		}

		#endregion

	}

}

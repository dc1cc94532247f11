/*
 * Loads and saves qryValidateDefaultName rows through a DataSet. Insert, update, delete and
 * select-all go through stored procedures, and filtered reads go through a generated text command.
 * The constructors set the procedure names and the table mapping. Update builds its three write
 * commands on the first call and rebinds them to the current connection and transaction on later
 * calls. Each fill adds LoadFromCommand's row count to the count from the base class.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
	#region Generated Code

	using System;
	using System.Data;
	using System.Data.OleDb;
	using System.Data.SqlClient;
	using System.Data.Common;

	using global::RAD.AppFramework.Data;
	using global::RAD.AppFramework.QueryObjects;
	
	using CYVETO.SQLAuditor.RAD.Common;
	
	public abstract class qryValidateDefaultNameDataAdapterBase : DataAccessObject
	{
		/// <summary>
		/// Chains to the parameterless constructor first, so the procedure names and table mapping
		/// exist before the given connection and transaction are adopted.
		/// </summary>
		protected qryValidateDefaultNameDataAdapterBase(DatabaseConnection dbconnection) : this()
		{
			UseConnectionAndTransaction(dbconnection);
		}
		
		#region Member Variables
		protected string SelectByCommandName = "gp_qryValidateDefaultName_SelectBy";
		#endregion

		//Constructor
		public qryValidateDefaultNameDataAdapterBase () 
		{
			InsertCommandName = "gp_qryValidateDefaultName_Insert";
			UpdateCommandName = "gp_qryValidateDefaultName_Update";
			DeleteCommandName = "gp_qryValidateDefaultName_Delete";
			SelectAllCommandName = "gp_qryValidateDefaultName_SelectAll";
			// The adapter returns result sets under the source name "Table". This mapping puts
			// them into the DataSet table qryValidateDefaultName, the same table Adapter.Update
			// reads changes from.
			this.Adapter.TableMappings.Add("Table","qryValidateDefaultName");
		}

		protected override DatabaseAccessObjectFactory CreateDataObjectFactory ()
		{
			return CommonFactory.CreateDataObjectFactory();
		}

		#region InsertCommandParameters
		protected override void AddInsertCommandParameters(IDbCommand insertCommand)
		{
			base.AddInsertCommandParameters(insertCommand);
			// Binds each parameter to the row column of the same name as VarWChar, 255 wide.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name","Name", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Summary","Summary", OleDbType.VarWChar, 255));
		}
		#endregion

		#region UpdateCommandParameters
		protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
		{
			base.AddUpdateCommandParameters(updateCommand);
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name","Name", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Summary","Summary", OleDbType.VarWChar, 255));
		}
		#endregion
		#region DeleteCommandParameters
		/// <summary>
		/// The delete command gets only the parameters the base class adds.
		/// </summary>
		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
		{
			base.AddDeleteCommandParameters(deleteCommand);
		}
		#endregion

		#region Update
		/// <summary>
		/// Overridden 
		/// </summary>
		/// <param name="dataSetUpdate">The DataSet to be updated</param>
		public override int Update (DataSet dataSetUpdate)
		{
			// The returned total is this count plus the adapter's. For example, base 0 plus three
			// changed rows applied gives 3.
			int affectedRows = base.Update (dataSetUpdate);

			// A null InsertCommand marks the first call. The update and delete commands are built
			// in the same block, so all three exist once this branch has run.
			if (this.AdapterCommands.InsertCommand == null)
			{
				DbConnection.Open();
				IDbCommand cmdInsert = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				cmdInsert.CommandText = this.InsertCommandName;
				// FirstReturnedRecord writes the first row the procedure returns back into the
				// DataRow, so values set by the database reach the DataSet.
				cmdInsert.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddInsertCommandParameters(cmdInsert);
				this.AdapterCommands.InsertCommand = cmdInsert;
				IDbCommand cmdUpdate = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				cmdUpdate.CommandText = this.UpdateCommandName;
				cmdUpdate.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddUpdateCommandParameters(cmdUpdate);
				this.AdapterCommands.UpdateCommand = cmdUpdate;
				IDbCommand cmdDelete = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				cmdDelete.CommandText = this.DeleteCommandName;
				AddDeleteCommandParameters(cmdDelete);
				this.AdapterCommands.DeleteCommand = cmdDelete;
			}
			else
			{
				// Use the connections from the base class
				DbConnection.Open();
				// The cached commands still hold the connection and transaction of an earlier
				// call. They are rebound here so the save runs on the connection and transaction
				// DbConnection now holds.
				this.AdapterCommands.InsertCommand.Connection = (IDbConnection) DbConnection.Connection;
				this.AdapterCommands.InsertCommand.Transaction = (IDbTransaction) DbConnection.Transaction;
				this.AdapterCommands.UpdateCommand.Connection = (IDbConnection) DbConnection.Connection;
				this.AdapterCommands.UpdateCommand.Transaction = (IDbTransaction) DbConnection.Transaction;
				this.AdapterCommands.DeleteCommand.Connection = (IDbConnection) DbConnection.Connection;
				this.AdapterCommands.DeleteCommand.Transaction = (IDbTransaction) DbConnection.Transaction;
			}
			try
			{
				return affectedRows + this.Adapter.Update(dataSetUpdate);
			}
			finally
			{
				// Runs even when Adapter.Update throws.
				DbConnection.Close();
			}
		}
		#endregion

		#region FillAll
		/// <summary>
		/// Returns all rows
		/// </summary>
		/// <returns>The number of rows loaded</returns>
		public override int Fill(DataSet dataSetFill)
		{
			int result = base.Fill(dataSetFill);
			IDbCommand cmdSelect = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			cmdSelect.CommandText = this.SelectAllCommandName;
			// For example, 2 rows from base.Fill plus 5 from the procedure returns 7.
			return result + LoadFromCommand(dataSetFill, cmdSelect);
		}
		#endregion

		#region FillByQuery
		/// <summary>
		/// Rows filtered by a Query
		/// </summary>
		/// <param name="queryDefinition">Query object with a valid TableName property and other Query parameters to define the query to run</param>
		/// <returns>The number of rows loaded</returns>
		public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			if (queryDefinition == null)
			{
				throw new ArgumentNullException("queryDefinition");
			}
			IDbCommand cmdSelect = DataObjectFactory.CreateCommand(DbConnection, CommandType.Text);
			// An empty TableName defaults to qryValidateDefaultName. The default is written into
			// the caller's Query object, so it stays there if that object is reused. TableName
			// must not be null, because its Length is read.
			if (queryDefinition.TableName.Length == 0) {queryDefinition.TableName = "qryValidateDefaultName";}
			queryDefinition.BuildCommand(cmdSelect);
			return LoadFromCommand(dataSetFill, cmdSelect);
		}
		#endregion
	}
	#endregion
}

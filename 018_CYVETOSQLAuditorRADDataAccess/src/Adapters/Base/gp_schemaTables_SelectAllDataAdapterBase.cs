using System.Data;
using System.Data.OleDb;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
	/// <summary>
	/// Adapter over gp_schemaTables_SelectAll keyed by Owner and Name; insert, update and delete
	/// are built on the first Update call.
	/// </summary>
	public abstract class gp_schemaTables_SelectAllDataAdapterBase : DataAccessObject
	{

		/// <summary>
		/// Chains to the parameterless constructor so the procedure names and the table mapping are
		/// set before the connection is applied.
		/// </summary>
		protected gp_schemaTables_SelectAllDataAdapterBase(DatabaseConnection dbconnection)
			: this()
		{
			UseConnectionAndTransaction(dbconnection);
		}

		/// <summary>
		/// The procedure name repeats the gp_ prefix and must match the stored procedure exactly.
		/// </summary>
		protected string SelectByOwnerAndNameCommandName = "gp_gp_schemaTables_SelectAll_SelectByOwnerAndName";

		public gp_schemaTables_SelectAllDataAdapterBase()
		{
			// Populate insert, update, delete procedures list.
			// Insert procedure
			InsertCommandName = "gp_gp_schemaTables_SelectAll_Insert";
			// Update procedure
			UpdateCommandName = "gp_gp_schemaTables_SelectAll_Update";
			// Delete procedure
			DeleteCommandName = "gp_gp_schemaTables_SelectAll_Delete";

			// Select all procedure
			SelectAllCommandName = "gp_gp_schemaTables_SelectAll_SelectAll";

			// The name of default table mapping.
			Adapter.TableMappings.Add("Table", "gp_schemaTables_SelectAll");
		}

		/// <summary>
		/// Every command and parameter this adapter creates comes from the shared common factory.
		/// </summary>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}

		//====== Setup parameters ======
		protected override void AddInsertCommandParameters(IDbCommand insertCommand)
		{
			// Add base parameters.
			base.AddInsertCommandParameters(insertCommand);
			// The parameters must follow the insert procedure's argument order, since OLE DB binds
			// them by position.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Owner", "Owner", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ID", "ID", OleDbType.Integer));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@CreateDate", "CreateDate", OleDbType.DBTimeStamp));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DataSpaceUsed", "DataSpaceUsed", OleDbType.Integer));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Rows", "Rows", OleDbType.Integer));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@SQLScript", "SQLScript", OleDbType.VarWChar));
		}

		protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
		{
			// Add base parameters.
			base.AddUpdateCommandParameters(updateCommand);
			// The Original row version carries the key as it was loaded, so a row can be found
			// after its Owner or Name changes.
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@OwnerOriginal", "Owner", OleDbType.VarWChar, 255
				, DataRowVersion.Original));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Owner", "Owner", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@NameOriginal", "Name", OleDbType.VarWChar, 255
				, DataRowVersion.Original));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ID", "ID", OleDbType.Integer));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@CreateDate", "CreateDate", OleDbType.DBTimeStamp));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DataSpaceUsed", "DataSpaceUsed", OleDbType.Integer));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Rows", "Rows", OleDbType.Integer));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@SQLScript", "SQLScript", OleDbType.VarWChar));
		}

		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
		{
			// Add base parameters.
			base.AddDeleteCommandParameters(deleteCommand);
			// The delete sends only the two-part key, Owner and Name.
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Owner", "Owner", OleDbType.VarWChar, 255));
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 255));
		}

		//====== Update, Fill, and FillByQuery ======
		/// <summary>
		/// Update DataSet using the DataAdapter for gp_schemaTables_SelectAll table, populates the delete, insert, and update procedures, and executes the
		/// sql statement or stored procedure for selecting the rows from the gp_schemaTables_SelectAll Table.
		/// </summary>
		/// <param name="dataSetUpdate">DataSet to update.</param>
		/// <returns>Number of records affected.</returns>
		public override int Update(DataSet dataSetUpdate)
		{
			// The base Update runs first, and its row count is included in the value returned.
			int rowsAffected = base.Update(dataSetUpdate);

			// Commands are built only once; later calls skip this branch and only rebind the
			// connection and transaction.
			if (AdapterCommands.InsertCommand == null)
			{
				DbConnection.Open();

				// ====== Update insert, update, delete commands if necessary ======
				IDbCommand insertCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				insertCommand.CommandText = InsertCommandName;
				// FirstReturnedRecord writes the procedure's first returned row back into the
				// DataRow.
				insertCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddInsertCommandParameters(insertCommand);
				AdapterCommands.InsertCommand = insertCommand;

				IDbCommand updateCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				updateCommand.CommandText = UpdateCommandName;
				updateCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddUpdateCommandParameters(updateCommand);
				AdapterCommands.UpdateCommand = updateCommand;

				IDbCommand deleteCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				deleteCommand.CommandText = DeleteCommandName;
				AddDeleteCommandParameters(deleteCommand);
				AdapterCommands.DeleteCommand = deleteCommand;
			}
			else
			{
				// Open connection to the database.
				DbConnection.Open();

				// Set connections and transactions for all adapter commands.
				AdapterCommands.InsertCommand.Connection = (IDbConnection)DbConnection.Connection;
				// The commands are rebound on every call because they are cached while the
				// connection or transaction may change.
				AdapterCommands.InsertCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
				AdapterCommands.UpdateCommand.Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.UpdateCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
				AdapterCommands.DeleteCommand.Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.DeleteCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
			}

			try
			{
				// The finally block closes the connection whether or not Adapter.Update throws.
				return rowsAffected + Adapter.Update(dataSetUpdate);
			}
			finally
			{
				DbConnection.Close();
			}
		}


		// -------------------

		/// <summary>
		/// Load DataSet with rows from gp_schemaTables_SelectAll table.
		/// </summary>
		/// <param name="dataSetFill">DataSet to Fill.</param>
		/// <returns>Number of records affected.</returns>
		public override int Fill(DataSet dataSetFill)
		{
			int rowsAffected = base.Fill(dataSetFill);

			IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			selectCommand.CommandText = SelectAllCommandName;

			// The base Fill count is added to the stored procedure's count, so the total covers
			// both loads.
			return (rowsAffected + LoadFromCommand(dataSetFill,  selectCommand));
		}


		// -------------------

		/// <summary>
		/// Load DataSet dynamically with rows from gp_schemaTables_SelectAll table.
		/// </summary>
		/// <param name="dataSetFill">DataSet to Fill.</param>
		/// <param name="queryDefinition">Query definition.</param>
		/// <returns>Number of records affected.</returns>
		public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			// Null is rejected before TableName is read, which would otherwise throw a
			// NullReferenceException.
			if (queryDefinition == null)
				throw new System.ArgumentNullException("queryDefinition");

			IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.Text);
			// An empty TableName defaults to gp_schemaTables_SelectAll and is written back into
			// the caller's Query.
			if (queryDefinition.TableName.Length == 0)
				queryDefinition.TableName = "gp_schemaTables_SelectAll";
			queryDefinition.BuildCommand(selectCommand);

			return LoadFromCommand(dataSetFill, selectCommand);
		}


		// -------------------

		/// <summary>
		/// Load DataSet with rows from gp_schemaTables_SelectAll table filtered by Owner and Name.
		/// </summary>
		/// <param name="dataSetFill">DataSet to Fill.</param>
		/// <param name="Owner">@owner</param>
		/// <param name="Name">@name</param>
		/// <returns>Number of records affected.</returns>
		public int FillByOwnerAndName(DataSet dataSetFill, string Owner, string Name)
		{
			IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			selectCommand.CommandText = SelectByOwnerAndNameCommandName;
			// Owner and Name are bound in procedure order, with size 255 to match the key
			// parameters used by the other commands.
			selectCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Owner", OleDbType.VarWChar, 255, Owner));
			selectCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", OleDbType.VarWChar, 255, Name));

			return LoadFromCommand(dataSetFill,  selectCommand);
		}

    }
}

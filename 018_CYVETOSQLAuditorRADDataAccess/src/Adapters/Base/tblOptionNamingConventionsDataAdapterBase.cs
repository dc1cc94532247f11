/*
 * Reads and writes rows of tblOptionNamingConventions, keyed by PrefixID, through stored
 * procedures whose names are set in the constructor. Fill runs the SelectAll procedure, and
 * FillByPrefixID runs a keyed procedure with the ID as a fixed value. FillByQuery runs SQL text
 * that the Query builds against a view name by default. Update builds its insert, update and
 * delete commands once, from the Add...CommandParameters overrides. Afterwards it only rebinds
 * them to the current connection and transaction, then saves the DataSet and closes the
 * connection.
 */
using System;
using System.Data;
using System.Data.OleDb;
using System.Data.SqlClient;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
	public abstract class tblOptionNamingConventionsDataAdapterBase: DataAccessObject
	{
		#region Constructors

		/// <summary>
		/// Chains to the parameterless constructor first, so the stored procedure names and the
		/// table mapping are in place before the connection and transaction are attached.
		/// </summary>
		protected tblOptionNamingConventionsDataAdapterBase(DatabaseConnection dbconnection): this()
		{
			UseConnectionAndTransaction(dbconnection);
		}
		#endregion

		#region Private Fields

		/// <summary>
		/// Stored procedure name read only by FillByPrefixID; it is protected and writable, so a
		/// subclass can change it.
		/// </summary>
		protected string SelectByPrefixIDCommandName = "gp_tblOptionNamingConventions_SelectByPrefixID";

		#endregion

		public tblOptionNamingConventionsDataAdapterBase()
		{
			InsertCommandName = "gp_tblOptionNamingConventions_Insert";
			UpdateCommandName = "gp_tblOptionNamingConventions_Update";
			DeleteCommandName = "gp_tblOptionNamingConventions_Delete";
			SelectAllCommandName = "gp_tblOptionNamingConventions_SelectAll";
			// Rows from the adapter's default "Table" result set go into a DataTable named
			// tblOptionNamingConventions.
			Adapter.TableMappings.Add("Table", "tblOptionNamingConventions");
		}


		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CYVETO.SQLAuditor.RAD.Common.CommonFactory.CreateDataObjectFactory();
		}

		protected override void AddInsertCommandParameters(IDbCommand insertCommand)
		{
			base.AddInsertCommandParameters(insertCommand);
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@PrefixID", "PrefixID", OleDbType.VarWChar, 10));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectType", "ObjectType", OleDbType.VarWChar, 16));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Description", "Description", OleDbType.VarWChar, 25));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@PrefixValue", "PrefixValue", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@PrefixDefaultValue", "PrefixDefaultValue", OleDbType.VarWChar, 10));
			// OrderByIndex is the only integer column and takes no size; the text columns are
			// capped at 10, 16, 25, 50 or 255 characters, matching those in the update command.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@OrderByIndex", "OrderByIndex", OleDbType.Integer));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ExcludedPrefixValue", "ExcludedPrefixValue", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ExcludedPrefixDefaultValue", "ExcludedPrefixDefaultValue", OleDbType.VarWChar, 50));
		}

		protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
		{
			base.AddUpdateCommandParameters(updateCommand);
			// PrefixID is sent in both its Original and current versions. For example, renaming a
			// prefix from "A" to "B" passes @PrefixIDOriginal = "A" to find the stored row and
			// @PrefixID = "B" as the new key.
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@PrefixIDOriginal", "PrefixID", OleDbType.VarWChar, 10, DataRowVersion.Original));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@PrefixID", "PrefixID", OleDbType.VarWChar, 10));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectType", "ObjectType", OleDbType.VarWChar, 16));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Description", "Description", OleDbType.VarWChar, 25));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@PrefixValue", "PrefixValue", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@PrefixDefaultValue", "PrefixDefaultValue", OleDbType.VarWChar, 10));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@OrderByIndex", "OrderByIndex", OleDbType.Integer));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ExcludedPrefixValue", "ExcludedPrefixValue", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ExcludedPrefixDefaultValue", "ExcludedPrefixDefaultValue", OleDbType.VarWChar, 50));
		}

		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
		{
			base.AddDeleteCommandParameters(deleteCommand);
			// A delete needs only the key; the 10-character size matches the other PrefixID
			// parameters.
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@PrefixID", "PrefixID", OleDbType.VarWChar, 10));
		}

		public override int Update(DataSet dataSetUpdate)
		{
			int len = base.Update(dataSetUpdate);
			// A null InsertCommand means Update has not run before, and all three commands are
			// built in one pass.
			if(AdapterCommands.InsertCommand == null)
			{
				DbConnection.Open();

				IDbCommand cmdInsert = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				cmdInsert.CommandText = InsertCommandName;            
				// FirstReturnedRecord copies the first row the insert procedure returns back into
				// the DataRow, so values produced by the server show up in the DataSet.
				cmdInsert.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord; 
				AddInsertCommandParameters(cmdInsert);
				AdapterCommands.InsertCommand = cmdInsert;

				IDbCommand cmdUpdate = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				cmdUpdate.CommandText = UpdateCommandName;            
				cmdUpdate.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord; 
				AddUpdateCommandParameters(cmdUpdate);
				AdapterCommands.UpdateCommand = cmdUpdate;

				IDbCommand cmdDelete = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				cmdDelete.CommandText = DeleteCommandName;            
				AddDeleteCommandParameters(cmdDelete);
				AdapterCommands.DeleteCommand = cmdDelete;
			}
			else
			{
				// Rebinding is needed because the commands were created under an earlier
				// connection state, and DbConnection may now hold a different transaction.
				DbConnection.Open();
				AdapterCommands.InsertCommand.Connection =(IDbConnection)DbConnection.Connection;
				AdapterCommands.InsertCommand.Transaction =(IDbTransaction)DbConnection.Transaction;
				AdapterCommands.UpdateCommand.Connection =(IDbConnection)DbConnection.Connection;
				AdapterCommands.UpdateCommand.Transaction =(IDbTransaction)DbConnection.Transaction;
				AdapterCommands.DeleteCommand.Connection =(IDbConnection)DbConnection.Connection;
				AdapterCommands.DeleteCommand.Transaction =(IDbTransaction)DbConnection.Transaction;			
			}
			try
			{
				// Returns base.Update's count plus the adapter's count; the finally closes the
				// connection even when Adapter.Update throws.
				return len + Adapter.Update(dataSetUpdate);
			}
			finally
			{
				DbConnection.Close();
			}
		}

		public override int Fill(DataSet dataSetFill)
		{
			int len = base.Fill(dataSetFill);
	
			// The rows loaded by base.Fill and by the SelectAll procedure share one DataSet, and
			// both counts are summed.
			IDbCommand cmdSelect = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			cmdSelect.CommandText = SelectAllCommandName;
			return len + this.LoadFromCommand(dataSetFill, cmdSelect);
		}

		public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			if(queryDefinition == null)
			{
				throw new ArgumentNullException("queryDefinition");
			}
			IDbCommand cmdSelect = DataObjectFactory.CreateCommand(DbConnection, CommandType.Text);
			if(queryDefinition.TableName.Length==0)
			{
				// The default here is viewtblOptionNamingConventions, not the mapped table name,
				// so a Query left without a TableName selects from that view. The name is also
				// written into the caller's Query object.
				queryDefinition.TableName = "viewtblOptionNamingConventions";
			}
			queryDefinition.BuildCommand(cmdSelect);
			return this.LoadFromCommand(dataSetFill, cmdSelect);
		}

		public int FillByPrefixID(DataSet dataSetFill, 
			String PrefixID
			)
		{
			IDbCommand cmdSelect = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			cmdSelect.CommandText = SelectByPrefixIDCommandName;
			// The ID is passed as a fixed value rather than a column binding, sized at 10 like the
			// key parameters in the update and delete commands.
			cmdSelect.Parameters.Add(DataObjectFactory.CreateCommandParameter("@PrefixID", OleDbType.VarWChar, 10, PrefixID));
			return this.LoadFromCommand(dataSetFill, cmdSelect);
		}
	}
}

using System;
using System.Data;
using System.Data.SqlTypes;
using System.Data.OleDb;


using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.DataAccess;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
	/// <summary>
	/// The base SqlClient data adapter for the DataAccess subsystem 
	/// and the tblReservedWords business object.
	/// </summary>
	public abstract class tblReservedWordsDataAdapterBase : DataAccessObject
	{
		/// <summary>
		/// Protected internal constructor for data adapter. Any data adapter that inherits this 
		/// class must have a a database connection passed it via the constructor. If a constructor 
		/// is not defined in the child class than the data object factory will fail to create the 
		/// adapter. Child constructors should match the one defined here.
		/// </summary>
		protected tblReservedWordsDataAdapterBase(DatabaseConnection dbconnection) : this() 
		{
			// The connection passed in replaces the one set up by the parameterless constructor,
			// so Fill and Update on this instance run on that connection and any transaction it
			// carries.
			UseConnectionAndTransaction(dbconnection);
		}

		// Database Stored Procedure Command Names
		protected string SelectByKeywordIDCommandName = "gp_tblReservedWords_SelectByKeywordID";
		protected string SelectByKeywordSourceIDCommandName = "gp_tblReservedWords_SelectByKeywordSourceID";

		/// <summary>
		/// Public constructor for data adapter that sets the CommandText for each database 
		/// interaction to the instance stored procedure names.
		/// </summary>
		public tblReservedWordsDataAdapterBase() : base()
		{
			// These names are read only when Update first builds its commands, so changing them
			// after the first Update has no effect on that instance.
			InsertCommandName = "gp_tblReservedWords_Insert";
			UpdateCommandName = "gp_tblReservedWords_Update";
			DeleteCommandName = "gp_tblReservedWords_Delete";
			SelectAllCommandName = "gp_tblReservedWords_SelectAll";
			// Rows returned under the default "Table" name land in a DataTable named
			// tblReservedWords; Update reads changed rows from that same table name.
			Adapter.TableMappings.Add("Table","tblReservedWords");
		}


		/// <summary>
		/// Each data adapter should override this method to return the class 
		/// data access layer class factory.
		/// </summary>
		/// <returns>DatabaseAccessObjectFactory</returns>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory() 
		{
			return CommonFactory.CreateDataObjectFactory();
		}


		/// <summary>
		/// The AddInsertCommandParameters method specifies the list of command parameters. This list 
		/// includes mapping the parameters to the associated columns in the DataTable. The source column 
		/// specified in the command parameter does not need to exist in the table that is being inserted, 
		/// but it does need to exist in the DataSet. If the source column does not exist in the DataSet then 
		/// an error will be thrown when the Insert - SqlCommand is act
		/// </summary>
		protected override void AddInsertCommandParameters(IDbCommand insertCommand) 
		{
			base.AddInsertCommandParameters(insertCommand);
			// The source column names KeywordID and KeywordSourceID must exist in the DataSet
			// table, or the insert fails when the adapter runs it.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@KeywordID","KeywordID",OleDbType.VarWChar,50));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@KeywordSourceID","KeywordSourceID",OleDbType.Integer));
		}


		/// <summary>
		/// The AddUpdateCommandParameters method specifies the list of command parameters. This list 
		/// includes mapping the parameters to the associated columns in the DataTable. The source column 
		/// specified in the command parameter does not need to exist in the table that is being updated, 
		/// but it does need to exist in the DataSet. If the source column does not exist in the DataSet then 
		/// an error will be thrown when the Update - SqlCommand is act
		/// </summary>
		protected override void AddUpdateCommandParameters(IDbCommand updateCommand) 
		{
			base.AddUpdateCommandParameters(updateCommand);
			// The original KeywordID locates the stored row, so a row whose key was edited is
			// still found; the current value is sent separately as the new key.
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@KeywordIDOriginal","KeywordID",OleDbType.VarWChar,50,DataRowVersion.Original));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@KeywordID","KeywordID",OleDbType.VarWChar,50));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@KeywordSourceID","KeywordSourceID",OleDbType.Integer));
		}


		/// <summary>
		/// The AddDeleteCommandParameters method specifies the list of command parameters. This list 
		/// includes mapping the parameters to the collection of values used to identify the specific rows to 
		/// purge from the database.
		/// </summary>
		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand) 
		{
			base.AddDeleteCommandParameters(deleteCommand);
			// Only the key is sent, so the delete procedure must identify the row by KeywordID
			// alone.
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@KeywordID","KeywordID",OleDbType.VarWChar,50));
		}


		/// <summary>
		/// The Update method takes a DataSet, inspects it for changed records, and deletes, inserts, and 
		/// updates the underlying database in accordance with each modified row. This method requires 
		/// that the insert, update, and deletion commands be correctly defined for the DataAccessObject 
		/// before use.
		/// </summary>
		public override int Update(DataSet dataSetUpdate) 
		{
			// The base result is added to the rows written below, so the return value counts both.
			int rowsAffected = base.Update(dataSetUpdate);

			// Commands are built once, on the first Update, and kept in AdapterCommands; later
			// calls reuse them.
			if(AdapterCommands.InsertCommand == null) 
			{
				DbConnection.Open();

				//
				// Setup Insert Command
				//
				IDbCommand cmdInsert = DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
				cmdInsert.CommandText = this.InsertCommandName;
				// FirstReturnedRecord copies the first row returned by the procedure back into the
				// DataRow, so values the database sets appear in the DataSet after the save.
				cmdInsert.UpdatedRowSource = System.Data.UpdateRowSource.FirstReturnedRecord;
				AddInsertCommandParameters(cmdInsert);
				AdapterCommands.InsertCommand = cmdInsert;

				//
				// Setup Update Command
				//
				IDbCommand cmdUpdate = DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
				cmdUpdate.CommandText = this.UpdateCommandName;
				cmdUpdate.UpdatedRowSource = System.Data.UpdateRowSource.FirstReturnedRecord;
				AddUpdateCommandParameters(cmdUpdate);
				AdapterCommands.UpdateCommand = cmdUpdate;

				//
				// Setup Delete Command
				//
				IDbCommand cmdDelete = DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
				cmdDelete.CommandText = this.DeleteCommandName;
				// The delete command keeps the default UpdatedRowSource, since no row remains in
				// the DataSet to refresh.
				AddDeleteCommandParameters(cmdDelete);
				AdapterCommands.DeleteCommand = cmdDelete;
			}
			else 
			{
				// Reused commands still point at the connection and transaction from the call that
				// built them, so they are pointed again at the current ones before the adapter
				// runs.
				DbConnection.Open();

				// Reset connection and transaction information
				AdapterCommands.InsertCommand.Connection = this.DbConnection.Connection;
				AdapterCommands.InsertCommand.Transaction = this.DbConnection.Transaction;
				AdapterCommands.UpdateCommand.Connection = this.DbConnection.Connection;
				AdapterCommands.UpdateCommand.Transaction = this.DbConnection.Transaction;
				AdapterCommands.DeleteCommand.Connection = this.DbConnection.Connection;
				AdapterCommands.DeleteCommand.Transaction = this.DbConnection.Transaction;
			}

			try 
			{
				// Inserts, updates and deletes for every changed row run in one call; the finally
				// closes the connection even if one of them throws.
				return (rowsAffected + Adapter.Update(dataSetUpdate));
			}
			finally 
			{ 
				this.DbConnection.Close();
			}
		}


		/// <summary>
		/// The Fill method is used to fill the DataSet with all of the records associated with the 
		/// select all command.
		/// </summary>
		public override int Fill(DataSet dataSetFill) 
		{
			int rowsAffected = base.Fill(dataSetFill);
			IDbCommand cmdSelect = DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
			cmdSelect.CommandText = SelectAllCommandName;

			// The base count is added to the rows loaded by the select-all procedure.
			return (rowsAffected + LoadFromCommand(dataSetFill, cmdSelect));
		}


		/// <summary>
		/// The FillByQuery method is used to fill the DataSet with all of the records associated with the 
		/// passed Query object. The Query object will generate a raw SQL statement instead of a stored 
		/// procedure.
		/// </summary>
		/// <param name="dataSetFill">DataSet to populate</param>
		/// <param name="queryDefinition">Query definition object</param>
		public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			if (queryDefinition == null) 
			{
				// Checked before any command is created, so a null query leaves the connection
				// untouched.
				throw new ArgumentNullException("queryDefinition");
			}

			IDbCommand cmdSelect = DataObjectFactory.CreateCommand(this.DbConnection, CommandType.Text);
			// An empty TableName falls back to the view, not the base table; a name already set is
			// kept.
			if (queryDefinition.TableName.Length == 0) 
			{
				queryDefinition.TableName = "viewtblReservedWords";
			}

			// BuildCommand writes raw SQL into the command, which is why it is created with
			// CommandType.Text.
			queryDefinition.BuildCommand(cmdSelect);
			return LoadFromCommand(dataSetFill, cmdSelect);
		}


		/// <summary>
		/// The FillByKeywordID method is used to fill the DataSet with all of the records associated with the 
		/// FillByKeywordID stored procedure.
		/// </summary>
		public int FillByKeywordID(DataSet dataSetFill,string KeywordID) 
		{
			IDbCommand cmdSelect = DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
			cmdSelect.CommandText = SelectByKeywordIDCommandName;

			// Add Parameters to SPROC
			cmdSelect.Parameters.Add(DataObjectFactory.CreateCommandParameter("@KeywordID",OleDbType.VarWChar,50,KeywordID));

			return LoadFromCommand(dataSetFill, cmdSelect);
		}


		/// <summary>
		/// The FillByKeywordSourceID method is used to fill the DataSet with all of the records associated with the 
		/// FillByKeywordSourceID stored procedure.
		/// </summary>
		public int FillByKeywordSourceID(DataSet dataSetFill,int KeywordSourceID) 
		{
			IDbCommand cmdSelect = DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
			cmdSelect.CommandText = SelectByKeywordSourceIDCommandName;

			// Add Parameters to SPROC
			cmdSelect.Parameters.Add(DataObjectFactory.CreateCommandParameter("@KeywordSourceID",OleDbType.Integer,KeywordSourceID));

			return LoadFromCommand(dataSetFill, cmdSelect);
		}
	}
}

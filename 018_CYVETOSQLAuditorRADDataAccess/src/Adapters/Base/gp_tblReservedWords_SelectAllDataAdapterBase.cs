/*
 * Maps the gp_tblReservedWords_SelectAll data set table to stored procedures that insert, update,
 * delete and read its rows, keyed on a KeywordID string of up to 50 characters. The constructors
 * fix the procedure names and the table mapping, and the three parameter overrides state which row
 * columns feed each write command. Update builds the insert, update and delete commands on its
 * first call and caches them in AdapterCommands. Later calls only point those commands at the
 * current connection and transaction before handing the data set to the adapter. Fill, FillByQuery
 * and FillByKeywordID each build a new read command and pass it to LoadFromCommand.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Data.OleDb;

using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;

using CYVETO.SQLAuditor.RAD.Common;


namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
	public abstract class gp_tblReservedWords_SelectAllDataAdapterBase : DataAccessObject
	{
		/// <summary>
		/// Parametered Constructor that allows you to specify a Connection Context.
		/// </summary>
		protected gp_tblReservedWords_SelectAllDataAdapterBase(DatabaseConnection dbconnection) : this() 
		{
			// This runs after this() has set the command names and table mapping, so the adapter
			// is fully configured before it adopts the caller's connection and transaction.
			UseConnectionAndTransaction(dbconnection); 
		}

		/// <summary>
		/// Names the procedure that FillByKeywordID runs; as a protected, writable field, a
		/// subclass can point it at another procedure before that call.
		/// </summary>
		protected string SelectByKeywordIDCommandName	= "gp_gp_tblReservedWords_SelectAll_SelectByKeywordID";

		#region Constructor
        
		/// <summary>
		/// Default Constructor
		/// </summary>
		public gp_tblReservedWords_SelectAllDataAdapterBase() 
		{ 
			// Inserts
			InsertCommandName = "gp_gp_tblReservedWords_SelectAll_Insert";
			// Updates
			UpdateCommandName  = "gp_gp_tblReservedWords_SelectAll_Update";
			// Deletes
			DeleteCommandName  = "gp_gp_tblReservedWords_SelectAll_Delete";
			// SelectAll
			SelectAllCommandName = "gp_gp_tblReservedWords_SelectAll_SelectAll";
			//Adapter mapping (it tells the database table we want to work with)
			Adapter.TableMappings.Add("Table", "gp_tblReservedWords_SelectAll");
		}
		#endregion

		/// <summary>
		/// Hands the base class the factory from CommonFactory; every command and parameter in this
		/// class is created through DataObjectFactory.
		/// </summary>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory() 
		{
			return CommonFactory.CreateDataObjectFactory();
		}

		protected override void AddInsertCommandParameters(IDbCommand  insertCommand) 
		{
			base.AddInsertCommandParameters (insertCommand);
			
			// Set the parameters on the insert command
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@KeywordID", "KeywordID", OleDbType.VarWChar, 50));
			// Both values come from the current version of the row being inserted; the second
			// argument names the DataRow column each parameter reads.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@KeywordSourceID", "KeywordSourceID", OleDbType.Integer));
		}

		protected override void AddUpdateCommandParameters(IDbCommand updateCommand) 
		{
			base.AddUpdateCommandParameters (updateCommand);
			
			// Set the parameters on the update command
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@KeywordIDOriginal", "KeywordID", OleDbType.VarWChar, 50, DataRowVersion.Original));
			// @KeywordIDOriginal, added just above, reads the value KeywordID had when the row was
			// loaded, and this one reads the edited value; a keyword renamed from "A" to "B" sends
			// "A" and "B".
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@KeywordID", "KeywordID", OleDbType.VarWChar, 50));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@KeywordSourceID", "KeywordSourceID", OleDbType.Integer));
		}

		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand) 
		{
			base.AddDeleteCommandParameters (deleteCommand);
			// The delete command identifies the row by KeywordID alone.
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@KeywordID", "KeywordID", OleDbType.VarWChar, 50));
		}

		public override int Update(DataSet dataSetUpdate) 
		{
			// The result adds base.Update's count to the adapter's; if base.Update reports 2 and
			// Adapter.Update applies 3 rows, 5 is returned.
			int returnInt = base.Update (dataSetUpdate);
			
			// In this class the three write commands are always assigned together, so a null
			// InsertCommand means none has been built yet, which is the case on the first Update.
			if (AdapterCommands.InsertCommand == null) 
			{
				DbConnection.Open();

				IDbCommand insertCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				insertCommand.CommandText = InsertCommandName;
				// FirstReturnedRecord copies the first row the procedure returns back into the
				// DataRow, so values set by the database reach the data set.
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
				// Cached commands keep the connection they were built with, so each later call
				// rebinds all three to the connection and transaction that DbConnection holds now.
				DbConnection.Open();
				AdapterCommands.InsertCommand.Connection = DbConnection.Connection;
				AdapterCommands.InsertCommand.Transaction = DbConnection.Transaction;

				AdapterCommands.UpdateCommand.Connection = DbConnection.Connection;
				AdapterCommands.UpdateCommand.Transaction = DbConnection.Transaction;

				AdapterCommands.DeleteCommand.Connection = DbConnection.Connection;
				AdapterCommands.DeleteCommand.Transaction = DbConnection.Transaction;
			}
			
			// The connection opened in either branch is closed in finally, so it is released even
			// when the adapter throws during the write.
			try	{ return returnInt + Adapter.Update (dataSetUpdate); }
			finally { DbConnection.Close(); }
		}
	
		public override int Fill(DataSet dataSetFill) 
		{
			// Adds the rows loaded by the SelectAll procedure to the count base.Fill reports; the
			// command is rebuilt on every call rather than cached.
			int returnInt = base.Fill (dataSetFill);

			IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			selectCommand.CommandText = SelectAllCommandName;

			return returnInt + LoadFromCommand(dataSetFill, selectCommand);
		}

		public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			// A null query throws ArgumentNullException before any command is created.
			if (queryDefinition == null)
				throw new ArgumentNullException("queryDefinition");

			IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.Text);
			// An empty TableName is replaced with the mapped table name on the caller's own Query
			// object, so the change remains after this call.
			if (queryDefinition.TableName.Length == 0)
				queryDefinition.TableName = "gp_tblReservedWords_SelectAll";
			queryDefinition.BuildCommand(selectCommand);
			return LoadFromCommand(dataSetFill, selectCommand);
		}

		public int FillByKeywordID(DataSet dataSetFill, string KeywordID)
		{
			IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			selectCommand.CommandText = SelectByKeywordIDCommandName;
			// The keyword is passed as a plain value, not bound to a row column, in a VarWChar
			// parameter of size 50.
			selectCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@KeywordID", OleDbType.VarWChar, 50, KeywordID));
			return LoadFromCommand(dataSetFill, selectCommand);
		}
	}
}

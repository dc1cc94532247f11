/*
 * Ties the qryMenuLevel2 data set table to a set of gp_qryMenuLevel2 stored procedures, with the
 * integer MenuID as the row key. Nine row columns, from MenuID to LastSelected, go to the insert
 * and update procedures, while delete sends only MenuID. Update builds and caches the write
 * commands on first use and reconnects them on later calls. It then lets the adapter apply the
 * data set's pending changes between an open and a close of DbConnection. The read methods Fill,
 * FillByQuery and FillByMenuID each make a new command and load its results through
 * LoadFromCommand.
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
	public abstract class qryMenuLevel2DataAdapterBase : DataAccessObject
	{
		/// <summary>
		/// Parametered Constructor that allows you to specify a Connection Context.
		/// </summary>
		protected qryMenuLevel2DataAdapterBase(DatabaseConnection dbconnection) : this() 
		{
			// By the time this runs, this() has set every procedure name and the table mapping;
			// only the connection and transaction come from the caller.
			UseConnectionAndTransaction(dbconnection); 
		}

		/// <summary>
		/// Holds the procedure name read by FillByMenuID; it is a writable protected field, so a
		/// subclass may swap it.
		/// </summary>
		protected string SelectByMenuIDCommandName	= "gp_qryMenuLevel2_SelectByMenuID";

		#region Constructor
        
		/// <summary>
		/// Default Constructor
		/// </summary>
		public qryMenuLevel2DataAdapterBase() 
		{ 
			// Inserts
			InsertCommandName = "gp_qryMenuLevel2_Insert";
			// Updates
			UpdateCommandName  = "gp_qryMenuLevel2_Update";
			// Deletes
			DeleteCommandName  = "gp_qryMenuLevel2_Delete";
			// SelectAll
			SelectAllCommandName = "gp_qryMenuLevel2_SelectAll";
			//Adapter mapping (it tells the database table we want to work with)
			Adapter.TableMappings.Add("Table", "qryMenuLevel2");
		}
		#endregion

		/// <summary>
		/// Supplies the factory from CommonFactory that backs the DataObjectFactory calls below.
		/// </summary>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory() 
		{
			return CommonFactory.CreateDataObjectFactory();
		}

		protected override void AddInsertCommandParameters(IDbCommand  insertCommand) 
		{
			base.AddInsertCommandParameters (insertCommand);
			
			// Set the parameters on the insert command
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@MenuID", "MenuID", OleDbType.Integer));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@MenuName", "MenuName", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Category", "Category", OleDbType.VarWChar, 50));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ParentMenuID", "ParentMenuID", OleDbType.Integer));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Level", "Level", OleDbType.Integer));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@URL", "URL", OleDbType.VarWChar, 255));
			// Description is the only text parameter given no size here; MenuName and URL are 255
			// wide and Category is 50.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Description", "Description", OleDbType.VarWChar));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ImageListIndex", "ImageListIndex", OleDbType.Integer));
			// LastSelected goes as an OleDb Boolean; all nine insert parameters read the current
			// version of the row.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@LastSelected", "LastSelected", OleDbType.Boolean));
		}

		protected override void AddUpdateCommandParameters(IDbCommand updateCommand) 
		{
			base.AddUpdateCommandParameters (updateCommand);
			
			// Set the parameters on the update command
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@MenuIDOriginal", "MenuID", OleDbType.Integer, DataRowVersion.Original));
			// This pairs with @MenuIDOriginal above: a row whose MenuID was edited from 7 to 9
			// sends 7 as the original and 9 as the new value.
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@MenuID", "MenuID", OleDbType.Integer));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@MenuName", "MenuName", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Category", "Category", OleDbType.VarWChar, 50));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ParentMenuID", "ParentMenuID", OleDbType.Integer));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Level", "Level", OleDbType.Integer));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@URL", "URL", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Description", "Description", OleDbType.VarWChar));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ImageListIndex", "ImageListIndex", OleDbType.Integer));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@LastSelected", "LastSelected", OleDbType.Boolean));
		}

		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand) 
		{
			base.AddDeleteCommandParameters (deleteCommand);
			// Only the key column is bound for delete.
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@MenuID", "MenuID", OleDbType.Integer));
		}

		public override int Update(DataSet dataSetUpdate) 
		{
			// Update returns base.Update's count plus the adapter's, so 0 from base and 4 rows
			// applied gives 4.
			int returnInt = base.Update (dataSetUpdate);
			
			// On the first call, insert, update and delete are built together and stored in
			// AdapterCommands, which keeps them for every later call on this instance.
			if (AdapterCommands.InsertCommand == null) 
			{
				DbConnection.Open();

				IDbCommand insertCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				insertCommand.CommandText = InsertCommandName;
				insertCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddInsertCommandParameters(insertCommand);
				AdapterCommands.InsertCommand = insertCommand;
	
				IDbCommand updateCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				updateCommand.CommandText = UpdateCommandName;
				// Insert and update copy the first returned record back into the row; the delete
				// command below leaves UpdatedRowSource unset.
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
				// Later calls reuse the cached commands but point each one at DbConnection's
				// current connection and transaction, which can differ from those in use when the
				// commands were built.
				DbConnection.Open();
				AdapterCommands.InsertCommand.Connection = DbConnection.Connection;
				AdapterCommands.InsertCommand.Transaction = DbConnection.Transaction;

				AdapterCommands.UpdateCommand.Connection = DbConnection.Connection;
				AdapterCommands.UpdateCommand.Transaction = DbConnection.Transaction;

				AdapterCommands.DeleteCommand.Connection = DbConnection.Connection;
				AdapterCommands.DeleteCommand.Transaction = DbConnection.Transaction;
			}
			
			// Closing in finally releases the connection opened in either branch, whether
			// Adapter.Update succeeds or throws.
			try	{ return returnInt + Adapter.Update (dataSetUpdate); }
			finally { DbConnection.Close(); }
		}
	
		public override int Fill(DataSet dataSetFill) 
		{
			// Fill always creates a new stored-procedure command for the SelectAll name and adds
			// its loaded count to base.Fill's.
			int returnInt = base.Fill (dataSetFill);

			IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			selectCommand.CommandText = SelectAllCommandName;

			return returnInt + LoadFromCommand(dataSetFill, selectCommand);
		}

		public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			// A null query is rejected before any command is made.
			if (queryDefinition == null)
				throw new ArgumentNullException("queryDefinition");

			IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.Text);
			// When the query names no table, it is pointed at qryMenuLevel2; this assignment
			// changes the caller's Query object.
			if (queryDefinition.TableName.Length == 0)
				queryDefinition.TableName = "qryMenuLevel2";
			// BuildCommand fills in the command from the query definition, which is why this
			// command is of type Text, not StoredProcedure.
			queryDefinition.BuildCommand(selectCommand);
			return LoadFromCommand(dataSetFill, selectCommand);
		}

		public int FillByMenuID(DataSet dataSetFill, int MenuID)
		{
			IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			selectCommand.CommandText = SelectByMenuIDCommandName;
			// MenuID is passed as an integer value on a new command for each call.
			selectCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@MenuID", OleDbType.Integer, MenuID));
			return LoadFromCommand(dataSetFill, selectCommand);
		}
	}
}

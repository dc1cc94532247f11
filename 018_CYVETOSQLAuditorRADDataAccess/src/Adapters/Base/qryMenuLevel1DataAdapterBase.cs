/*
 * Moves rows of the DataSet table mapped as "qryMenuLevel1" between the DataSet and the database
 * through stored procedures run by the adapter inherited from DataAccessObject. The constructor
 * sets the procedure names and maps the adapter's default "Table" onto that name. The three
 * Add...CommandParameters overrides bind each procedure parameter to a DataRow column. Update
 * creates the insert, update and delete commands if no insert command exists yet, or else rebinds
 * the existing ones to the current connection and transaction. It then runs the adapter and closes
 * the connection. The Fill methods each build a select command, pass it to LoadFromCommand and
 * return a row count.
 */
#region Using Statements
using System;
using System.Data;
using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.DataAccess;
using CYVETO.SQLAuditor.RAD.DataAccess.Readers;
using CYVETO.SQLAuditor.RAD.Common;
#endregion

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{

	public abstract class qryMenuLevel1DataAdapterBase : DataAccessObject
	{
		/// <summary>
		/// Chains to the parameterless constructor first, so the procedure names and the table
		/// mapping are in place before the given connection and transaction are taken over.
		/// </summary>
		protected qryMenuLevel1DataAdapterBase( DatabaseConnection dbconnection ) : this()
		{
			UseConnectionAndTransaction( dbconnection );
		}

		#region Stored Proc Names
		// handle to stored procedure
		protected string SelectByMenuIDCommandName = "gp_qryMenuLevel1_SelectByMenuID";
		#endregion

		#region Constructor
		/// <summary>
		/// Sets the inherited command names that Update and Fill read. The "Table" mapping sends
		/// filled result sets into the DataTable named qryMenuLevel1, and Adapter.Update(DataSet)
		/// reads its changes from that same table.
		/// </summary>
		public qryMenuLevel1DataAdapterBase() 
		{	

			InsertCommandName = "gp_qryMenuLevel1_Insert";
			UpdateCommandName = "gp_qryMenuLevel1_Update";
			DeleteCommandName = "gp_qryMenuLevel1_Delete";
			SelectAllCommandName = "gp_qryMenuLevel1_SelectAll";

			
			// Initialize DataAdapter Table Mappings
			Adapter.TableMappings.Add(
					 "Table",
					 "qryMenuLevel1" );
		}
		#endregion
				
		/// <summary>
		/// Supplies the database factory from CommonFactory instead of one specific to this
		/// adapter.
		/// </summary>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}		
				
		#region Custom DataObjectParameter collection - Insert
		/// <summary>
		/// Base parameters go first, then one per column. The second argument names the DataRow
		/// column the adapter reads for each inserted row, so renaming a column means changing it
		/// here and in the update list. The 255 and 50 give the declared parameter length of the
		/// string parameters; Description is passed without a size.
		/// </summary>
		protected override void AddInsertCommandParameters( IDbCommand insertCommand )
		{
			base.AddInsertCommandParameters( insertCommand );


			insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter(
				 "@MenuID",
				 "MenuID",
				 System.Data.OleDb.OleDbType.Integer ) );
			insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter(
				 "@MenuName",
				 "MenuName",
				 System.Data.OleDb.OleDbType.VarWChar,
				 255 ) );
			insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter(
				 "@Category",
				 "Category",
				 System.Data.OleDb.OleDbType.VarWChar,
				 50 ) );
			insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter(
				 "@ParentMenuID",
				 "ParentMenuID",
				 System.Data.OleDb.OleDbType.Integer ) );
			insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter(
				 "@Level",
				 "Level",
				 System.Data.OleDb.OleDbType.Integer ) );
			insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter(
				 "@URL",
				 "URL",
				 System.Data.OleDb.OleDbType.VarWChar,
				 255 ) );
			insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter(
				 "@Description",
				 "Description",
				 System.Data.OleDb.OleDbType.VarWChar ) );
			insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter(
				 "@ImageListIndex",
				 "ImageListIndex",
				 System.Data.OleDb.OleDbType.Integer ) );
			insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter(
				 "@LastSelected",
				 "LastSelected",
				 System.Data.OleDb.OleDbType.Boolean ) );
		}
		#endregion
				
		#region Custom DataObjectParameter collection - Update 
		protected override void AddUpdateCommandParameters( IDbCommand updateCommand )
		{
			base.AddUpdateCommandParameters( updateCommand );

			updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter(
				"@MenuIDOriginal",
				"MenuID",
				System.Data.OleDb.OleDbType.Integer,
				DataRowVersion.Original) );

			updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter(
				 "@MenuID",
				 "MenuID",
				 System.Data.OleDb.OleDbType.Integer ) );
			updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter(
				 "@MenuName",
				 "MenuName",
				 System.Data.OleDb.OleDbType.VarWChar,
				 255 ) );
			updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter(
				 "@Category",
				 "Category",
				 System.Data.OleDb.OleDbType.VarWChar,
				 50 ) );
			updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter(
				 "@ParentMenuID",
				 "ParentMenuID",
				 System.Data.OleDb.OleDbType.Integer ) );
			updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter(
				 "@Level",
				 "Level",
				 System.Data.OleDb.OleDbType.Integer ) );
			updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter(
				 "@URL",
				 "URL",
				 System.Data.OleDb.OleDbType.VarWChar,
				 255 ) );
			updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter(
				 "@Description",
				 "Description",
				 System.Data.OleDb.OleDbType.VarWChar ) );
			updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter(
				 "@ImageListIndex",
				 "ImageListIndex",
				 System.Data.OleDb.OleDbType.Integer ) );
			updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter(
				 "@LastSelected",
				 "LastSelected",
				 System.Data.OleDb.OleDbType.Boolean ) );

		}
		#endregion

		#region Custom DataObjectParameter collection - Delete
		/// <summary>
		/// The delete procedure receives only MenuID, after any base parameters.
		/// </summary>
		protected override void AddDeleteCommandParameters( IDbCommand deleteCommand )
		{
			base.AddDeleteCommandParameters( deleteCommand );

			deleteCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter(
				 "@MenuID",
				 "MenuID",
				 System.Data.OleDb.OleDbType.Integer ) );
		}
		#endregion
		
		/// <summary>
		/// Update Command
		/// </summary>
		/// <param name="dataSetUpdate">The dataset to update</param>
		public override int Update(DataSet dataSetUpdate)
		{
			// Rows handled by the base implementation are counted first, and that count is added
			// to this adapter's own count on return.
			int updateRowCnt = base.Update( dataSetUpdate );
			
			// Commands are created only while no insert command is set. Once they are assigned
			// here, later calls take the else branch and reuse them.
			if(AdapterCommands.InsertCommand==null)
			{
			
				// Opened here on both branches and closed in the finally after Adapter.Update.
				DbConnection.Open();
				
				// InsertCommand object
				IDbCommand oInsertCommand = DataObjectFactory.CreateCommand ( DbConnection, CommandType.StoredProcedure );
				oInsertCommand.CommandText = InsertCommandName;
				// FirstReturnedRecord copies the first row the procedure returns back into the
				// DataRow, so values set on the database side reach the DataSet. The delete
				// command below leaves this property at its default.
				oInsertCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddInsertCommandParameters( oInsertCommand );
				AdapterCommands.InsertCommand = oInsertCommand;
			
				//Update Command
				IDbCommand oUpdateCommand = DataObjectFactory.CreateCommand ( DbConnection, CommandType.StoredProcedure );
				oUpdateCommand.CommandText = UpdateCommandName;
				oUpdateCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddUpdateCommandParameters( oUpdateCommand );
				AdapterCommands.UpdateCommand = oUpdateCommand;
			
				//Delete Command
				IDbCommand oDeleteCommand = DataObjectFactory.CreateCommand ( DbConnection, CommandType.StoredProcedure );
				oDeleteCommand.CommandText = DeleteCommandName;
				AddDeleteCommandParameters( oDeleteCommand );
				AdapterCommands.DeleteCommand = oDeleteCommand;

		}
			else
			{
				// Reused commands keep whatever connection and transaction they were given before,
				// so both are reassigned from DbConnection before the adapter runs.
				DbConnection.Open();
			
				// InsertCommand object
				AdapterCommands.InsertCommand.Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.InsertCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
			
				// UpdateCommand
				AdapterCommands.UpdateCommand.Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.UpdateCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
			
				// DeleteCommand
				AdapterCommands.DeleteCommand.Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.DeleteCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
			}
		
			try 
			{
				// Adapter.Update picks the insert, update or delete command for each changed row
				// of the mapped table and returns the number of rows affected. For example,
				// base.Update returning 2 plus three rows affected here returns 5.
				return updateRowCnt + Adapter.Update( dataSetUpdate );
			}
			finally 
			{
				// Runs whether or not Adapter.Update throws, so the connection opened above does
				// not stay open.
				DbConnection.Close(); 
			}

		}
	
	
		/// <summary>
		/// Fill Command
		/// </summary>
		/// <param name="dataSetFill">DataSet</param>
		public override int Fill(DataSet dataSetFill)
		{
			// Base rows are loaded first, and the SelectAll procedure's row count is added to
			// them.
			int fillRowCnt = base.Fill( dataSetFill );
		
			IDbCommand selectCommand = DataObjectFactory.CreateCommand( DbConnection, CommandType.StoredProcedure );
			selectCommand.CommandText = SelectAllCommandName;

			return fillRowCnt + LoadFromCommand( dataSetFill, selectCommand );
		}
	
		/// <summary>
		/// FillByQuery
		/// </summary>
		/// <param name="dataSetFill">DataSet</param>
		/// <param name="queryDefinition">Query</param>
		public override int FillByQuery( DataSet dataSetFill, Query queryDefinition )
		{
			// A null query is rejected before any command is created.
			if( queryDefinition == null )
				throw new ArgumentNullException( "queryDefinition");
		
			// This is a text command because the Query object writes its own SQL into it.
			IDbCommand	selectCommand = DataObjectFactory.CreateCommand ( DbConnection, CommandType.Text );
		
			// An empty table name is replaced on the caller's own Query object, so the default
			// stays set after the call.
			if ( queryDefinition.TableName.Length == 0 )
				queryDefinition.TableName = "qryMenuLevel1";
		
			queryDefinition.BuildCommand ( selectCommand );	
		
			return LoadFromCommand( dataSetFill, selectCommand );
		}
	
	
		#region Misc Functions
		/// <summary>
		/// Loads the rows for one MenuID through its own procedure. Unlike Fill, it does not call
		/// base.Fill or add a base count. The parameter carries the given value directly rather
		/// than being bound to a DataRow column.
		/// </summary>
		public int FillByMenuID(DataSet dataSetFill, Int32 MenuID)
		{
			IDbCommand selectCommand = DataObjectFactory.CreateCommand( DbConnection, CommandType.StoredProcedure );
			selectCommand.CommandText = SelectByMenuIDCommandName;

			selectCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter(
				"@MenuID",
				System.Data.OleDb.OleDbType.Integer,
				MenuID) );
			return LoadFromCommand( dataSetFill, selectCommand );
		}
		#endregion

	}
}

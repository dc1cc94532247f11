/*
 * Moves rows of the DataSet table mapped as "qryScriptRuleDataStartsWithSpace" to and from the
 * database through stored procedures run by the inherited adapter. The constructor sets the
 * procedure names and the "Table" mapping, and the Add...CommandParameters overrides bind
 * parameters to DataRow columns. Update creates the insert, update and delete commands, or rebinds
 * them if they exist, then runs the adapter inside a try/finally that closes the connection. Fill
 * and FillByQuery build select commands and pass them to LoadFromCommand.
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

	public abstract class qryScriptRuleDataStartsWithSpaceDataAdapterBase : DataAccessObject
	{
		/// <summary>
		/// Runs the parameterless constructor first, so the names and the mapping exist before the
		/// given connection and transaction are adopted.
		/// </summary>
		protected qryScriptRuleDataStartsWithSpaceDataAdapterBase( DatabaseConnection dbconnection ) : this()
		{
			UseConnectionAndTransaction( dbconnection );
		}

		#region Stored Proc Names
		// handle to stored procedure
		protected string SelectByCommandName = "gp_qryScriptRuleDataStartsWithSpace_SelectBy";
		#endregion

		#region Constructor
		/// <summary>
		/// Through the "Table" mapping, filled result sets land in the DataTable named
		/// qryScriptRuleDataStartsWithSpace, and Adapter.Update reads its changes from that table.
		/// </summary>
		public qryScriptRuleDataStartsWithSpaceDataAdapterBase() 
		{	

			InsertCommandName = "gp_qryScriptRuleDataStartsWithSpace_Insert";
			UpdateCommandName = "gp_qryScriptRuleDataStartsWithSpace_Update";
			DeleteCommandName = "gp_qryScriptRuleDataStartsWithSpace_Delete";
			SelectAllCommandName = "gp_qryScriptRuleDataStartsWithSpace_SelectAll";

			
			// Initialize DataAdapter Table Mappings
			Adapter.TableMappings.Add(
					 "Table",
					 "qryScriptRuleDataStartsWithSpace" );
		}
		#endregion
				
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}		
				
		#region Custom DataObjectParameter collection - Insert
		/// <summary>
		/// Adds four parameters after any base ones, each bound to the DataRow column of the same
		/// name. None of them is a key column, and Summary is passed without a size.
		/// </summary>
		protected override void AddInsertCommandParameters( IDbCommand insertCommand )
		{
			base.AddInsertCommandParameters( insertCommand );


			insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter(
				 "@TableName",
				 "TableName",
				 System.Data.OleDb.OleDbType.VarWChar,
				 255 ) );
			insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter(
				 "@ColumnName",
				 "ColumnName",
				 System.Data.OleDb.OleDbType.VarWChar,
				 255 ) );
			insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter(
				 "@Summary",
				 "Summary",
				 System.Data.OleDb.OleDbType.VarWChar ) );
			insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter(
				 "@Datatype",
				 "Datatype",
				 System.Data.OleDb.OleDbType.VarWChar,
				 255 ) );
		}
		#endregion
				
		#region Custom DataObjectParameter collection - Update 
		/// <summary>
		/// Sends the same four current values as the insert. No parameter comes from the original
		/// row version, so the update procedure sees only the edited values, not what the row held
		/// before.
		/// </summary>
		protected override void AddUpdateCommandParameters( IDbCommand updateCommand )
		{
			base.AddUpdateCommandParameters( updateCommand );

			updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter(
				 "@TableName",
				 "TableName",
				 System.Data.OleDb.OleDbType.VarWChar,
				 255 ) );
			updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter(
				 "@ColumnName",
				 "ColumnName",
				 System.Data.OleDb.OleDbType.VarWChar,
				 255 ) );
			updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter(
				 "@Summary",
				 "Summary",
				 System.Data.OleDb.OleDbType.VarWChar ) );
			updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter(
				 "@Datatype",
				 "Datatype",
				 System.Data.OleDb.OleDbType.VarWChar,
				 255 ) );

		}
		#endregion

		#region Custom DataObjectParameter collection - Delete
		/// <summary>
		/// Adds nothing beyond the base parameters, so this class gives the delete procedure no
		/// column values.
		/// </summary>
		protected override void AddDeleteCommandParameters( IDbCommand deleteCommand )
		{
			base.AddDeleteCommandParameters( deleteCommand );

		}
		#endregion
		
		/// <summary>
		/// Update Command
		/// </summary>
		/// <param name="dataSetUpdate">The dataset to update</param>
		public override int Update(DataSet dataSetUpdate)
		{
			// The base count comes first and is added to the adapter's count in the return below.
			int updateRowCnt = base.Update( dataSetUpdate );
			
			// Commands are built only while no insert command is set. After that, the else branch
			// reuses them.
			if(AdapterCommands.InsertCommand==null)
			{
			
				DbConnection.Open();
				
				// InsertCommand object
				IDbCommand oInsertCommand = DataObjectFactory.CreateCommand ( DbConnection, CommandType.StoredProcedure );
				oInsertCommand.CommandText = InsertCommandName;
				// Copies the first record the procedure returns back into the DataRow being
				// inserted.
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
				// Reused commands are pointed at the current connection and transaction again
				// before the adapter runs.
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
				// Adapter.Update sends each changed row of the mapped table through the matching
				// command. For example, a base count of 1 plus 4 affected rows returns 5.
				return updateRowCnt + Adapter.Update( dataSetUpdate );
			}
			finally 
			{
				// Closes the connection even when Adapter.Update throws.
				DbConnection.Close(); 
			}

		}
	
	
		/// <summary>
		/// Fill Command
		/// </summary>
		/// <param name="dataSetFill">DataSet</param>
		public override int Fill(DataSet dataSetFill)
		{
			// Base rows load first, then the SelectAll procedure runs, and the two counts are
			// summed.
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
			// A null query is rejected before any command exists.
			if( queryDefinition == null )
				throw new ArgumentNullException( "queryDefinition");
		
			IDbCommand	selectCommand = DataObjectFactory.CreateCommand ( DbConnection, CommandType.Text );
		
			// An empty table name is set on the caller's own Query, which keeps the default
			// afterwards.
			if ( queryDefinition.TableName.Length == 0 )
				queryDefinition.TableName = "qryScriptRuleDataStartsWithSpace";
		
			// The query writes its SQL text into the Text command created above.
			queryDefinition.BuildCommand ( selectCommand );	
		
			return LoadFromCommand( dataSetFill, selectCommand );
		}
	}
}

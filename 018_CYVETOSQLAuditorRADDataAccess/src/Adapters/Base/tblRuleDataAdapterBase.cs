/*
 * Binds a "tblRule" DataSet table to stored procedures for insert, update, delete, select-all and
 * select-by-RuleID, and to text queries over a view. The constructors set the procedure names and
 * the table mapping. The Add*CommandParameters methods map each row column to a procedure
 * parameter, with RuleID as the key for update and delete. Update builds and caches the three save
 * commands on first use and rebinds them to the current connection and transaction on later calls.
 * Fill, FillByQuery and FillByRuleID each build a fresh select command and load the DataSet
 * through LoadFromCommand.
 */
using System;
using System.Data;
using System.Data.OleDb;
using System.Data.SqlClient;
using System.Xml.Serialization;
using System.ComponentModel;
using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;
namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
	/// <summary>
	/// Base Data Adapter for tblRuleDataAccessObject
	/// </summary>
	public abstract class tblRuleDataAdapterBase : DataAccessObject
	{
		/// <summary>
		/// This is a base constructor. It will use the existing connection and transaction.
		/// </summary>
		/// <param name="dbconnection">A DatabaseConnection that has already been established</param>
		protected tblRuleDataAdapterBase( DatabaseConnection dbconnection ) : this() 
		{
			// The chained this() call has already set the procedure names and table mapping before
			// the shared connection and transaction are attached.
			UseConnectionAndTransaction( dbconnection );
		}

		/// <summary>
		/// This field is protected and not readonly. FillByRuleID reads it on every call, so
		/// changing it redirects only that method.
		/// </summary>
		protected string SelectByRuleIDCommandName = "gp_tblRule_SelectByRuleID";

        public tblRuleDataAdapterBase()
		{
			// Set the stored procedures
			InsertCommandName = "gp_tblRule_Insert";
			UpdateCommandName = "gp_tblRule_Update";
			DeleteCommandName = "gp_tblRule_Delete";
			SelectAllCommandName = "gp_tblRule_SelectAll";
			
            
			// Loaded rows go into the DataSet table "tblRule" instead of the default "Table", and
			// Update(DataSet) looks for changes in that table.
			Adapter.TableMappings.Add("Table", "tblRule");
		}
		
		/// <summary>
		///  Function to create the SqlDataObjectFactory to support the data access
		/// </summary>
		/// <returns>SqlDataObjectFactory the transaction to perform the operation</returns>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			// The factory comes from CommonFactory, so the types passed to CreateCommandParameter
			// below are interpreted by whatever factory it returns.
			return CommonFactory.CreateDataObjectFactory();
		}

		/// <summary>
		///  Function to set the parameters
		/// </summary>
		/// <params name="IDbCommand">datbase command that will need the parameters</params>
		protected override void AddInsertCommandParameters( IDbCommand insertCommand ) 
		{
			// The base parameters are added first, then one parameter per tblRule column bound by
			// source column name.
			base.AddInsertCommandParameters( insertCommand );
			
             
        
           // RuleID is bound with a size of 50, and the same size is used in the update, delete
           // and select-by-RuleID parameters.
           insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@RuleID", "RuleID", OleDbType.VarWChar, 50 ) );
           insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@SortOrder", "SortOrder", OleDbType.SmallInt ) );
           insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@Title", "Title", OleDbType.VarWChar, 255 ) );
           // Description, ReasonURL and RecordAffected use the overload without a size, unlike the
           // other string parameters.
           insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@Description", "Description", OleDbType.VarWChar ) );
           insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@ReasonURL", "ReasonURL", OleDbType.VarWChar ) );
           insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@CategoryID", "CategoryID", OleDbType.Integer ) );
           insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@WizardDescription", "WizardDescription", OleDbType.VarWChar, 50 ) );
           insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@ScriptActionDescription", "ScriptActionDescription", OleDbType.VarWChar, 255 ) );
           insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@HasToBeProcessed", "HasToBeProcessed", OleDbType.Boolean ) );
           insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@IsProcessed", "IsProcessed", OleDbType.Boolean ) );
           insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@IsEnabled", "IsEnabled", OleDbType.Boolean ) );
           insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@RecordAffected", "RecordAffected", OleDbType.VarWChar ) );
           insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@ProcessSummary", "ProcessSummary", OleDbType.VarWChar, 255 ) );
           insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@RuleUnselectedReasonID", "RuleUnselectedReasonID", OleDbType.SmallInt ) );
           insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@RuleIntID", "RuleIntID", OleDbType.SmallInt ) );
           insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@TotalTimes", "TotalTimes", OleDbType.Integer ) );
           insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@SelectedTimes", "SelectedTimes", OleDbType.Integer ) );
           insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@ImplementedTimes", "ImplementedTimes", OleDbType.Integer ) );
			
		}
		
		/// <summary>
		///  Function to set the parameters
		/// </summary>
		/// <params name="IDbCommand">datbase command that will need the parameters</params>
		protected override void AddUpdateCommandParameters( IDbCommand updateCommand ) 
		{
			// The base parameters come first, as in the insert method.
			base.AddUpdateCommandParameters( updateCommand );
			
             
        
           // This parameter carries RuleID as it was when the row was loaded
           // (DataRowVersion.Original), while @RuleID on the next line carries the edited value.
           // For example, a row loaded as "R1" and changed to "R2" sends @RuleIDOriginal = "R1"
           // and @RuleID = "R2", so the procedure receives both the old and the new key.
           updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@RuleIDOriginal", "RuleID", OleDbType.VarWChar, 50 , DataRowVersion.Original ));
           updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@RuleID", "RuleID", OleDbType.VarWChar, 50 ) );
           updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@SortOrder", "SortOrder", OleDbType.SmallInt ) );
           updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@Title", "Title", OleDbType.VarWChar, 255 ) );
           updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@Description", "Description", OleDbType.VarWChar ) );
           updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@ReasonURL", "ReasonURL", OleDbType.VarWChar ) );
           updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@CategoryID", "CategoryID", OleDbType.Integer ) );
           updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@WizardDescription", "WizardDescription", OleDbType.VarWChar, 50 ) );
           updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@ScriptActionDescription", "ScriptActionDescription", OleDbType.VarWChar, 255 ) );
           updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@HasToBeProcessed", "HasToBeProcessed", OleDbType.Boolean ) );
           updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@IsProcessed", "IsProcessed", OleDbType.Boolean ) );
           updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@IsEnabled", "IsEnabled", OleDbType.Boolean ) );
           updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@RecordAffected", "RecordAffected", OleDbType.VarWChar ) );
           updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@ProcessSummary", "ProcessSummary", OleDbType.VarWChar, 255 ) );
           updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@RuleUnselectedReasonID", "RuleUnselectedReasonID", OleDbType.SmallInt ) );
           updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@RuleIntID", "RuleIntID", OleDbType.SmallInt ) );
           updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@TotalTimes", "TotalTimes", OleDbType.Integer ) );
           updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@SelectedTimes", "SelectedTimes", OleDbType.Integer ) );
           updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@ImplementedTimes", "ImplementedTimes", OleDbType.Integer ) );
			
		}
		
		/// <summary>
		///  Function to set the parameters
		/// </summary>
		/// <params name="IDbCommand">datbase command that will need the parameters</params>
		protected override void AddDeleteCommandParameters( IDbCommand deleteCommand ) 
		{
			base.AddDeleteCommandParameters( deleteCommand );
			
             
        
           // RuleID is the only value bound for the delete.
           deleteCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@RuleID", "RuleID", OleDbType.VarWChar, 50 ) );
			
		}
		
		#region Table Access Methods
		
		/// <summary>
		///  Base Save Method which saves the data for the dataSetSave.
		/// </summary>
		/// <param name="DataSet">Data set that will be saved to the database.</param>	
		/// <returns></returns>
		public override int Update(DataSet dataSetUpdate)
		{
            // The base class's count is kept and the rows saved below are added to it.
            int iReturn = base.Update( dataSetUpdate );

             // All three commands are created together on the first call, so checking
             // InsertCommand alone tells whether the cached set exists.
             if ( AdapterCommands.InsertCommand == null )
			{
				DbConnection.Open();

			    IDbCommand insertCommand = DataObjectFactory.CreateCommand( DbConnection, CommandType.StoredProcedure );
			    insertCommand.CommandText = InsertCommandName;
			    insertCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
			    AddInsertCommandParameters( insertCommand );
			    AdapterCommands.InsertCommand = insertCommand;
				
				IDbCommand updateCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				updateCommand.CommandText = UpdateCommandName;
				updateCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddUpdateCommandParameters( updateCommand );
				AdapterCommands.UpdateCommand = updateCommand;

			    IDbCommand deleteCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			    deleteCommand.CommandText = DeleteCommandName;
			    AddDeleteCommandParameters( deleteCommand );
			    AdapterCommands.DeleteCommand = deleteCommand;
			    
			}
			else
			{
				// The cached commands are moved onto the current connection and transaction, so
				// the shared static Instance in the derived class can save through whichever
				// connection it holds now.
				DbConnection.Open();
			    AdapterCommands.InsertCommand.Connection = DbConnection.Connection;
			    AdapterCommands.InsertCommand.Transaction = DbConnection.Transaction;
				AdapterCommands.UpdateCommand.Connection = DbConnection.Connection;
			    AdapterCommands.UpdateCommand.Transaction = DbConnection.Transaction;
				AdapterCommands.DeleteCommand.Connection = DbConnection.Connection;
			    AdapterCommands.DeleteCommand.Transaction = DbConnection.Transaction;
			}
			
			try
			{
                // Runs the matching command for each Added, Modified or Deleted row in "tblRule"
                // and adds the number of changed rows to the result.
                iReturn += Adapter.Update(dataSetUpdate);
			}
			finally
			{
				// The connection is closed even if a procedure fails, and the exception still
				// reaches the caller.
				DbConnection.Close();
			}

            return iReturn;
		}
		
		/// <summary>
		///  Base Load All Method orders by the default order
		/// </summary>
		/// <param name="DataSet">Allows the clients to continue to build on the same dataset</param>
		public override int Fill(DataSet dataSetFill)
		{
			// The base count is added to the rows loaded by the select-all procedure.
			int iReturn = base.Fill(dataSetFill);
			
			IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			selectCommand.CommandText = SelectAllCommandName;
			
			// A new command is built on each call and handed to LoadFromCommand.
			return iReturn + LoadFromCommand(dataSetFill, selectCommand);
		}
		
		/// <summary>
		///  Base Select by Query to allow the user to pass in the Query
		/// object which represents a where clause
		/// </summary>
		/// <param name="DataSet">Allows the clients to continue to build on the same dataset</param>
		/// <param name="Query">Object which tells the adapter what data to retrieve</param>
		public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			if(queryDefinition == null)
			{
				// A null query throws ArgumentNullException before any command is built.
				throw new ArgumentNullException("queryDefinition");
			}
						
			// This is a text command because BuildCommand supplies SQL text rather than a
			// procedure name.
			IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.Text);
			
			// Unless they specify a table use the 
			// default View
			if (queryDefinition.TableName.Length == 0)
			{
				// An empty TableName selects the default view. The caller's Query keeps this value
				// afterward, and the base FillByQuery is not called.
				queryDefinition.TableName = "viewtblRule";
			}
		
			// Have the Query Command Build itself 
			queryDefinition.BuildCommand(selectCommand);
	
			// Load the dataset
			return LoadFromCommand(dataSetFill,selectCommand);
		}		
		#endregion
		
		#region Stored Procedure Access Methods
		
		/// <summary>
		///  This the GetById method which returns a single record.
		/// </summary>
		/// <param name="RuleID"></param>
		public int FillByRuleID( DataSet dataSetFill, string RuleID )
		{
			// Each call builds a new procedure command named by SelectByRuleIDCommandName.
			IDbCommand selectCommand = DataObjectFactory.CreateCommand( DbConnection, CommandType.StoredProcedure );
			selectCommand.CommandText = SelectByRuleIDCommandName;
			
			// This overload takes the value directly rather than a DataRow column. The size of 50
			// matches RuleID in the save commands.
			selectCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@RuleID", OleDbType.VarWChar, 50, RuleID ) );
			
			// The result is LoadFromCommand's count alone, with no base count added.
			return LoadFromCommand( dataSetFill, selectCommand );
		}
		
		#endregion
		
	}
}

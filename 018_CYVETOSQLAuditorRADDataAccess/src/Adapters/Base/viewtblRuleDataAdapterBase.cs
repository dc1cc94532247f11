#region Using Directives

using System;
using System.Data;
using System.Data.OleDb;

using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;

using CYVETO.SQLAuditor.RAD.Common;

#endregion Using Directives

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{	
	
	/// <summary>
	/// Implements the base class for a data adapter. 
	/// </summary>
	public abstract class viewtblRuleDataAdapterBase : DataAccessObject
	{
        
		#region Constructors

		#region CustomConstructorChainBaseCandidate

		/// <summary>
		/// Runs the parameterless constructor first so the procedure names and the table mapping
		/// exist before the supplied connection and transaction are adopted.
		/// </summary>
		protected viewtblRuleDataAdapterBase(DatabaseConnection dbconnection) : this()
		{
			UseConnectionAndTransaction(dbconnection);
		}


		#endregion

		#region Select Command Names

		/// <summary>
		/// Stored procedure used by FillByRuleID.
		/// </summary>
		protected string SelectByRuleIDCommandName = "gp_viewtblRule_SelectByRuleID";

		#endregion

		#region Constructor viewtblRuleDataAdapterBase
		public viewtblRuleDataAdapterBase()
		{
		
			
			#region SetSprocNames
			
			// Read only when Update first builds its commands; changing them later does not reach
			// existing commands.
			InsertCommandName = "gp_viewtblRule_Insert";
			UpdateCommandName = "gp_viewtblRule_Update";
			DeleteCommandName = "gp_viewtblRule_Delete";
			SelectAllCommandName = "gp_viewtblRule_SelectAll";
			#endregion
			
			
			
			

			#region AdapterTableMappings
			// Rows of the default "Table" result go into and come from the "viewtblRule"
			// DataTable.
			Adapter.TableMappings.Add("Table", "viewtblRule");
			#endregion
			
			
		
		}
		#endregion
		#endregion



		#region Protected Methods
		
		#region Create DataObjectFactory object

		/// <summary>
		/// Returns a factory used to create the Ado.Net specific data objects.  
		/// </summary>
		/// <returns>The factory object.</returns>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}

		#endregion





		#region Add Insert Command Parameters

		/// <summary>
		/// Add parameter definitions for Insert
		/// </summary>
		/// <param name="insertCommand">command object</param>
		protected override void AddInsertCommandParameters(IDbCommand insertCommand)
		{
			base.AddInsertCommandParameters(insertCommand);

			#region Create Output Parameters 
            // RuleID is a string key of up to 50 characters, not a generated number.
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@RuleID", "RuleID", OleDbType.VarWChar, 50));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@SortOrder", "SortOrder", OleDbType.SmallInt));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Title", "Title", OleDbType.VarWChar, 255));
            // Description and ReasonURL are given no size, unlike the other text parameters.
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Description", "Description", OleDbType.VarWChar));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReasonURL", "ReasonURL", OleDbType.VarWChar));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@CategoryID", "CategoryID", OleDbType.Integer));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@WizardDescription", "WizardDescription", OleDbType.VarWChar, 50));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ScriptActionDescription", "ScriptActionDescription", OleDbType.VarWChar, 255));
            // The three flags are sent as OLE DB Boolean values.
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@HasToBeProcessed", "HasToBeProcessed", OleDbType.Boolean));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@IsProcessed", "IsProcessed", OleDbType.Boolean));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@IsEnabled", "IsEnabled", OleDbType.Boolean));
			#endregion
		}

		#endregion

		#region Add Update Command Parameters

		/// <summary>
		/// Add parameter definitions for Update
		/// </summary>
		/// <param name="updateCommand">command object</param>
		protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
		{
			base.AddUpdateCommandParameters(updateCommand);
    
			#region Create Output Parameters
            // The Original version of RuleID identifies the stored row, so a rule whose ID was
            // edited in the dataset can still be found and renamed.
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@RuleIDOriginal", "RuleID", OleDbType.VarWChar, 50, DataRowVersion.Original));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@RuleID", "RuleID", OleDbType.VarWChar, 50));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@SortOrder", "SortOrder", OleDbType.SmallInt));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Title", "Title", OleDbType.VarWChar, 255));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Description", "Description", OleDbType.VarWChar));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReasonURL", "ReasonURL", OleDbType.VarWChar));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@CategoryID", "CategoryID", OleDbType.Integer));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@WizardDescription", "WizardDescription", OleDbType.VarWChar, 50));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ScriptActionDescription", "ScriptActionDescription", OleDbType.VarWChar, 255));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@HasToBeProcessed", "HasToBeProcessed", OleDbType.Boolean));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@IsProcessed", "IsProcessed", OleDbType.Boolean));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@IsEnabled", "IsEnabled", OleDbType.Boolean));
			#endregion
		}

		#endregion

		#region Add Delete Command Parameters

		/// <summary>
		/// Add parameter definitions for Delete
		/// </summary>
		/// <param name="deleteCommand">command object</param>
		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
		{
			base.AddDeleteCommandParameters(deleteCommand);
   
   			#region Create Output Parameters
            // Delete identifies the row by RuleID only.
            deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@RuleID", "RuleID", OleDbType.VarWChar, 50));
			#endregion
		}

		#endregion

		#endregion

		#region Update Methods
        /// <summary>
		/// Updates the underlying data source with the content of the dataset instance. 
		/// </summary>
        /// <param name="dataSetUpdate">The dataset containing updated records to persist to the data store.</param>
        /// <returns>An integer value indicating the number of rows affected.</returns>
		public override int Update(DataSet dataSetUpdate)
		{
			// establish return value
			int retValue = base.Update(dataSetUpdate);

			// Set insert, update and delete commands only on first use. Subsequent
			// uses will reuse the existing configuration with the current
			// connection and transaction.
			if (AdapterCommands.InsertCommand == null)
			{
				// Open database connection
				DbConnection.Open();

				// Insert
				IDbCommand insertCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				insertCommand.CommandText = InsertCommandName;
				// The first row returned by the procedure is copied back into the DataRow after an
				// insert.
				insertCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddInsertCommandParameters(insertCommand);
				AdapterCommands.InsertCommand = insertCommand;

				// Update
				IDbCommand updateCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				updateCommand.CommandText = UpdateCommandName;
				updateCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddUpdateCommandParameters(updateCommand);
				AdapterCommands.UpdateCommand = updateCommand;

				// Delete
				IDbCommand deleteCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				deleteCommand.CommandText = DeleteCommandName;
				AddDeleteCommandParameters(deleteCommand);
				AdapterCommands.DeleteCommand = deleteCommand;
			}
			else
			{
				// Open database connection
				DbConnection.Open();

				// Insert
				AdapterCommands.InsertCommand.Connection = (IDbConnection)DbConnection.Connection;
				// Existing commands take the current connection and transaction each call, so the
				// shared instance follows whichever connection it now uses.
				AdapterCommands.InsertCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
    
				// Update
				AdapterCommands.UpdateCommand.Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.UpdateCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
    
				// Delete
				AdapterCommands.DeleteCommand.Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.DeleteCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
			}

			// Close runs even if Adapter.Update throws, for example on a concurrency or constraint
			// error partway through the rows.
			try
			{
				// Returns the base count plus the rows changed by the adapter.
				return retValue + Adapter.Update(dataSetUpdate);
			}
			finally
			{
				// release resources
				DbConnection.Close();
			}
		}

		#endregion Update Methods
		
		#region Fill Methods
		/// <summary>
		/// Fill the specified dataset with the result records from the underlying command object.
		/// </summary>
		/// <param name="dataSetFill">The dataset to be filled from the underlying data store.</param>
		/// <returns>An integer value indicating the number of rows affected.</returns>
		public override int Fill(DataSet dataSetFill)
		{
			// establish return value
			int retValue = base.Fill(dataSetFill);    

			IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			selectCommand.CommandText = SelectAllCommandName;
			// The select-all count is added to what the base Fill returned.
			retValue += LoadFromCommand(dataSetFill, selectCommand);
    
			return retValue;    
		}

		
		/// <summary>
		/// Fill the specified dataset with the result records from the underlying query.
		/// </summary>
		/// <param name="dataSetFill">The dataset to be filled from the underlying data store.</param>
		/// <param name="queryDefinition">A query based upon the managed table. This class will determine
        /// which sql command to use; either a table name sql command or a
        /// query based upon the query object constructed and passed into this function.</param>
        /// <returns>An integer value indicating the number of rows affected.</returns>
		public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			if (queryDefinition == null)
				throw new System.ArgumentNullException("queryDefinition");

			// Query is constructed formed the _Query subclass. Set
			// the type of Sql Command depending upon the table name
            // specified in the query object.
			// Call BuildCommand to fill in aggregate information.
			IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.Text);
            // When the query names no table, the view "viewtblRule" is used and stored back in the
            // caller's query object.
            if (queryDefinition.TableName.Length == 0)
				queryDefinition.TableName = "viewtblRule";
			queryDefinition.BuildCommand(selectCommand);

			// insert dynamic query information
			return LoadFromCommand(dataSetFill, selectCommand);    
		}
		#endregion
		#region CustomSelectMethodsSection

		/// <summary>
		/// Fill by RuleID.
		/// </summary>
		/// <param name="dataSetFill">A dataset to be populated from the underlying data store.</param>
		/// <param name="RuleID">Unique Rule ID</param>
        /// <returns>An integer value indicating the number of rows affected.</returns>
		public int FillByRuleID(DataSet dataSetFill, string RuleID) 
		{


			IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			selectCommand.CommandText = SelectByRuleIDCommandName;
            // The value is sent as VarWChar of size 50, the same size as the RuleID key.
            selectCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@RuleID", OleDbType.VarWChar, 50, RuleID));

			return LoadFromCommand(dataSetFill, selectCommand);
		}
		#endregion
	}
}

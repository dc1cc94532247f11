using CYVETO.SQLAuditor.RAD.Common;
using System;
using System.Data;
using System.Data.Common;
using System.Data.OleDb;
using System.Data.SqlClient;
using RAD.AppFramework;
using RAD.AppFramework.QueryObjects;
using RAD.AppFramework.Data;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
	/// <summary>
	/// Base class for the table adapter for the viewtblRuleCategory database entity.
	/// </summary>
	public abstract class viewtblRuleCategoryDataAdapterBase : DataAccessObject
	{
		#region Contructor

		///<summary>The datbase-access class constructor</summary>
		///<param name="dbconnection">A rad database connection object.</param>
		protected viewtblRuleCategoryDataAdapterBase(DatabaseConnection dbconnection) : this()
		{
			// The connection is attached after this() has set command names and the table mapping,
			// so the adapter is fully configured before it uses a caller's connection and
			// transaction.
			base.UseConnectionAndTransaction(dbconnection);
		}

		#endregion
	
		#region Local variables
		///<summary>Stored procedure name for Select ID command</summary> 
		protected string SelectByCategoryIDCommandName = "gp_viewtblRuleCategory_SelectByCategoryID";
		#endregion
		///<summary>Constructor for the base class</summary>
		public viewtblRuleCategoryDataAdapterBase() : base()
		{	
			//Table stored-procedures initialized inside the great-grandfather class
			InsertCommandName = "gp_viewtblRuleCategory_Insert";
			UpdateCommandName = "gp_viewtblRuleCategory_Update";
			DeleteCommandName = "gp_viewtblRuleCategory_Delete";
			SelectAllCommandName = "gp_viewtblRuleCategory_SelectAll";

			// Maps the provider's default result table name onto viewtblRuleCategory, so Fill and
			// Update work on that DataTable in the dataset rather than on a new one named Table.
			Adapter.TableMappings.Add("Table", "viewtblRuleCategory");
		}
		
		#region Data-access class overrides
		/// <summary>
		/// Instantiates the factory for data access purposes.
		/// This function returns the DatabaseAccessObjectFactory class used by the
		/// abstract base classes of the data-access-tier to instantiate database 
		/// objects. It is the heart of multi-data-access support because dependent
		/// classes will use this database factory to create database connections,
		/// database command objects, parameters, and provider-specific handlers.
		/// </summary>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
        {
			return CommonFactory.CreateDataObjectFactory();
		}
		
		/// <summary>
		/// Adds parameters to the specified stored-procedure.
		/// This function adds parameters to a database stored-procedure.
		/// </summary>
		///<param name="insertCommand">The actual command to add the parameters to.</param>
		protected override void AddInsertCommandParameters(IDbCommand insertCommand)
		{
			base.AddInsertCommandParameters(insertCommand);
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@CategoryID", "CategoryID", OleDbType.Integer)); 
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@CategoryName", "CategoryName", OleDbType.VarWChar, 50)); 
		}		
		
		
		/// <summary>
		/// Adds parameters to the specified stored-procedure.
		/// This function adds parameters to a database stored-procedure.
		/// </summary>
		///<param name="updateCommand">The actual command to add the parameters to.</param>
		protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
		{
			base.AddUpdateCommandParameters(updateCommand);
			// The original CategoryID locates the row to change, while @CategoryID carries the new
			// value, so a row whose key was edited is still found.
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@CategoryIDOriginal", "CategoryID", OleDbType.Integer, DataRowVersion.Original)); 
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@CategoryID", "CategoryID", OleDbType.Integer)); 
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@CategoryName", "CategoryName", OleDbType.VarWChar, 50)); 
		}		
		
		
		/// <summary>
		/// Adds parameters to the specified stored-procedure.
		/// This function adds parameters to a database stored-procedure.
		/// </summary>
		///<param name="deleteCommand">The actual command to add the parameters to.</param>
		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
		{
			base.AddDeleteCommandParameters(deleteCommand);
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@CategoryID", "CategoryID", OleDbType.Integer)); 
		}		
		
		/// <summary>
		/// Updates a data source with new data and adds the generic table mapping.
		/// This function performs the necessary updates on a database. It relies
		/// on the prepared commands for each type of update (insert, update, and
		/// delete) and it relies on the Adapter class from the data-factory.
		/// Typically, this function is called from a rad DataSetProvider.
		/// </summary>
		///<param name="dataSetUpdate">A valid DataSet containing data updates.</param>
		public override int Update(DataSet dataSetUpdate)
		{
			int numRowsAffected = base.Update(dataSetUpdate);

			// Commands are built only on the first Update; later calls reuse them and only rebind
			// connection and transaction, which may differ between calls.
			if(base.AdapterCommands.InsertCommand == null)
			{
				
				base.DbConnection.Open();
				
				IDbCommand insertCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure); 
				insertCommand.CommandText = InsertCommandName; 
				// Values from the first row the procedure returns are copied back into the
				// DataRow, picking up values the database set.
				insertCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;		   
				AddInsertCommandParameters(insertCommand);
				base.AdapterCommands.InsertCommand = insertCommand;

				IDbCommand updateCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure); 
				updateCommand.CommandText = UpdateCommandName; 
				updateCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddUpdateCommandParameters(updateCommand);
				base.AdapterCommands.UpdateCommand = updateCommand;

			     
				IDbCommand deleteCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure); 
				deleteCommand.CommandText = DeleteCommandName; 
				AddDeleteCommandParameters(deleteCommand);
				base.AdapterCommands.DeleteCommand = deleteCommand;
			}
			else {
				// The connection is opened before the commands are rebound and stays open across
				// the whole batch; the finally block closes it even when the update throws.
				base.DbConnection.Open();
				
				// Reused commands keep the connection of an earlier call, so they are pointed at
				// the current connection and transaction before the batch runs.
				base.AdapterCommands.InsertCommand.Connection = (IDbConnection)base.DbConnection.Connection;
				base.AdapterCommands.InsertCommand.Transaction = (IDbTransaction)base.DbConnection.Transaction;

				base.AdapterCommands.UpdateCommand.Connection = (IDbConnection) base.DbConnection.Connection;
				base.AdapterCommands.UpdateCommand.Transaction = (IDbTransaction)base.DbConnection.Transaction;
				
				base.AdapterCommands.DeleteCommand.Connection = (IDbConnection) base.DbConnection.Connection;
				base.AdapterCommands.DeleteCommand.Transaction = (IDbTransaction) base.DbConnection.Transaction;
			}

			try 
			{
				// The total counts rows from the base update plus rows changed by the stored
				// procedures, for example 0 plus 3 gives 3.
				return numRowsAffected + base.Adapter.Update(dataSetUpdate);
			}
			finally 
			{
				base.DbConnection.Close();
			}	
		}
		
		
		
		/// <summary>
		/// Retrieves a dataset from the persistent datasource.
		/// This function provides an abstracted mapping from the persistent data-
		/// source to a dataset. The function uses the Select-All stored-procedure
		/// to retrieve records, map them to the dataset's first DataTable object,
		/// and return the result. The underlying physical database should not
		/// be known to the application, thus the application should only view its
		/// data retrieval attempt as a single method call that provides a complete
		/// DataSet (strongly typed) for the specified entity.
		/// </summary>
		///<param name="dataSetFill">An empty, but initialized DataSet object.</param>
		public override int Fill( DataSet dataSetFill )
		{
			// The base fill runs first and its count is added to the rows loaded by the Select-All
			// procedure.
			int numRowsAffected = base.Fill( dataSetFill );
			
			IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure); 
			selectCommand.CommandText = SelectAllCommandName;
			return (numRowsAffected + base.LoadFromCommand(dataSetFill, selectCommand));
		}

		/// <summary>
		/// Query for data with object and fill the dataset.
		/// This function accepts a rad Query object to fill the specified 
		/// DataSet object.
		/// </summary>
		///<param name="dataSetFill">An empty, but initialized DataSet object.</param>
		///<param name="queryDefinition">An instance of a  Query object, such as SelectQuery.</param>
		public override int FillByQuery( DataSet dataSetFill, Query queryDefinition )
		{
			if(queryDefinition == null)
				throw new ArgumentNullException("queryDefinition");
				
			IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.Text);
			// An empty table name defaults to the view this adapter serves, so a bare query still
			// targets viewtblRuleCategory; a null name throws here.
			if (queryDefinition.TableName.Length == 0)
				queryDefinition.TableName = "viewtblRuleCategory";
			queryDefinition.BuildCommand(selectCommand);
			
			return LoadFromCommand( dataSetFill , selectCommand);
		}
		#endregion

    #region Strongly-Typed Methods
		/// <summary>
		/// Fill the dataset with data query by the indexed value.
		/// This function performs a table select based on an indexed value. A DataSet
		/// is returned as if it was a SELECT query in SQL on a single table with a where 
		/// clause for a unique index. The system uses a stored-procedure to generate 
		/// the DataSet.
		/// </summary>
		/// <returns>Returns a DataSet containing rows that match the search argument.</returns>
		public int FillByCategoryID( DataSet dataSetFill, Int32 CategoryID )
		{
			IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure); 
			selectCommand.CommandText = SelectByCategoryIDCommandName;
			// The id is passed by value, not bound to a column, since this select reads rather
			// than writes a row.
			selectCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@CategoryID", OleDbType.Integer, CategoryID));
			
			return LoadFromCommand(dataSetFill, selectCommand);
		}

		#endregion
	}
}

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
	/// Base class for the table adapter for the viewtblReport database entity.
	/// </summary>
	public abstract class viewtblReportDataAdapterBase : DataAccessObject
	{
		#region Contructor
		
		///<summary>Identity command object.</summary>
		private IDbCommand m_GetIdentityCommand;
		
		///<summary>The datbase-access class constructor</summary>
		///<param name="dbconnection">A rad database connection object.</param>
		protected viewtblReportDataAdapterBase(DatabaseConnection dbconnection) : this()
		{
			// The connection is attached after this() has set command names, the mapping and the
			// identity handler.
			base.UseConnectionAndTransaction(dbconnection);
		}

		#endregion
	
		#region Local variables
		///<summary>Stored procedure name for Select ID command</summary> 
		protected string SelectByReportItemIDCommandName = "gp_viewtblReport_SelectByReportItemID";
		#endregion
		///<summary>Constructor for the base class</summary>
		public viewtblReportDataAdapterBase() : base()
		{	
			//Table stored-procedures initialized inside the great-grandfather class
			InsertCommandName = "gp_viewtblReport_Insert";
			UpdateCommandName = "gp_viewtblReport_Update";
			DeleteCommandName = "gp_viewtblReport_Delete";
			SelectAllCommandName = "gp_viewtblReport_SelectAll";

			// Maps the provider's default result table name onto viewtblReport, so Fill and Update
			// use that DataTable.
			Adapter.TableMappings.Add("Table", "viewtblReport");
			
			// Create the identity retrieve command
			m_GetIdentityCommand = DataObjectFactory.CreateCommand(CommandType.Text);
			// @@IDENTITY returns the last identity made on the connection in any scope, so a
			// trigger that inserts into another table would change the value read.
			m_GetIdentityCommand.CommandText = "SELECT @@IDENTITY";
			
			// Set the event handler for row-updated.
			base.RowUpdated += new RowUpdatedEventHandler(Adapter_RowUpdated);
		}

		#region Data-access class overrides
		private void Adapter_RowUpdated(object sender, System.Data.Common.RowUpdatedEventArgs e)
		{
			// make sure the update was successful
			if (e.Status != UpdateStatus.Continue || e.StatementType != StatementType.Insert)
				return;
                     
			// set the connection of the command
			// since our command is not bound to a connection
			m_GetIdentityCommand.Connection = e.Command.Connection;
			m_GetIdentityCommand.Transaction = e.Command.Transaction;
			// set the identity field of the new record
			// the database will have already set its value
			e.Row["ReportItemID"] = int.Parse(m_GetIdentityCommand.ExecuteScalar().ToString());

			// required for proper concurrency (asynchronous) updating
			e.Row.AcceptChanges();    
		}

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
			// ReportItemID is passed on insert even though its final value is read back from the
			// database afterwards.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReportItemID", "ReportItemID", OleDbType.Integer)); 
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectID", "ObjectID", OleDbType.Integer)); 
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 255)); 
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@CategoryID", "CategoryID", OleDbType.Integer)); 
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Summary", "Summary", OleDbType.VarWChar)); 
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@RuleID", "RuleID", OleDbType.VarWChar, 50)); 
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ParentName", "ParentName", OleDbType.VarWChar, 255)); 
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectName", "ObjectName", OleDbType.VarWChar, 255)); 
		}		
		
		
		/// <summary>
		/// Adds parameters to the specified stored-procedure.
		/// This function adds parameters to a database stored-procedure.
		/// </summary>
		///<param name="updateCommand">The actual command to add the parameters to.</param>
		protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
		{
			base.AddUpdateCommandParameters(updateCommand);
			// The original ReportItemID locates the row, while @ReportItemID carries the current
			// value.
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReportItemIDOriginal", "ReportItemID", OleDbType.Integer, DataRowVersion.Original)); 
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReportItemID", "ReportItemID", OleDbType.Integer)); 
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectID", "ObjectID", OleDbType.Integer)); 
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 255)); 
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@CategoryID", "CategoryID", OleDbType.Integer)); 
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Summary", "Summary", OleDbType.VarWChar)); 
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@RuleID", "RuleID", OleDbType.VarWChar, 50)); 
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ParentName", "ParentName", OleDbType.VarWChar, 255)); 
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectName", "ObjectName", OleDbType.VarWChar, 255)); 
		}		
		
		
		/// <summary>
		/// Adds parameters to the specified stored-procedure.
		/// This function adds parameters to a database stored-procedure.
		/// </summary>
		///<param name="deleteCommand">The actual command to add the parameters to.</param>
		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
		{
			base.AddDeleteCommandParameters(deleteCommand);
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReportItemID", "ReportItemID", OleDbType.Integer)); 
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
			// connection and transaction.
			if(base.AdapterCommands.InsertCommand == null)
			{
				
				base.DbConnection.Open();
				
				IDbCommand insertCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure); 
				insertCommand.CommandText = InsertCommandName; 
				// The first row the insert procedure returns is copied into the DataRow before the
				// RowUpdated handler runs and sets ReportItemID again.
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
				// The connection is opened before the batch and stays open so the identity query
				// runs on the same connection; the finally block closes it.
				base.DbConnection.Open();
				
				// Reused commands are pointed at the current connection and transaction, which may
				// differ from the previous call.
				base.AdapterCommands.InsertCommand.Connection = (IDbConnection)base.DbConnection.Connection;
				base.AdapterCommands.InsertCommand.Transaction = (IDbTransaction)base.DbConnection.Transaction;

				base.AdapterCommands.UpdateCommand.Connection = (IDbConnection) base.DbConnection.Connection;
				base.AdapterCommands.UpdateCommand.Transaction = (IDbTransaction)base.DbConnection.Transaction;
				
				base.AdapterCommands.DeleteCommand.Connection = (IDbConnection) base.DbConnection.Connection;
				base.AdapterCommands.DeleteCommand.Transaction = (IDbTransaction) base.DbConnection.Transaction;
			}

			try 
			{
				// The total counts base rows plus rows sent to the stored procedures.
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
			// An empty table name defaults to viewtblReport; a null name throws here.
			if (queryDefinition.TableName.Length == 0)
				queryDefinition.TableName = "viewtblReport";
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
		public int FillByReportItemID( DataSet dataSetFill, Int32 ReportItemID )
		{
			IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure); 
			selectCommand.CommandText = SelectByReportItemIDCommandName;
			selectCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReportItemID", OleDbType.Integer, ReportItemID));
			
			return LoadFromCommand(dataSetFill, selectCommand);
		}

		#endregion
	}
}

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
	public abstract class _zsVersionDataAdapterBase : DataAccessObject
	{
        
		#region Constructors

		#region CustomConstructorChainBaseCandidate

		/// <summary>
		/// Runs the parameterless constructor first so the stored procedure names and the table
		/// mapping are in place before the supplied connection and transaction are adopted.
		/// </summary>
		protected _zsVersionDataAdapterBase(DatabaseConnection dbconnection) : this()
		{
			UseConnectionAndTransaction(dbconnection);
		}


		#endregion

		#region Select Command Names

		/// <summary>
		/// Stored procedure used by FillByDateCreated; a subclass may replace the name before
		/// calling it.
		/// </summary>
		protected string SelectByDateCreatedCommandName = "gp__zsVersion_SelectByDateCreated";

		#endregion

		#region Constructor _zsVersionDataAdapterBase
		public _zsVersionDataAdapterBase()
		{
		
			
			#region SetSprocNames
			
			// These names are read when Update first builds its commands, so a change made after
			// the first Update has no effect on this instance.
			InsertCommandName = "gp__zsVersion_Insert";
			UpdateCommandName = "gp__zsVersion_Update";
			DeleteCommandName = "gp__zsVersion_Delete";
			SelectAllCommandName = "gp__zsVersion_SelectAll";
			#endregion
			
			
			
			

			#region AdapterTableMappings
			// Maps the default "Table" result name to "_zsVersion", so rows from every fill and
			// update land in and come from the DataTable of that name in the dataset.
			Adapter.TableMappings.Add("Table", "_zsVersion");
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
			// The base parameters are added first, so any it defines come before the column
			// parameters in the collection.
			base.AddInsertCommandParameters(insertCommand);

			#region Create Output Parameters 
            // Each parameter binds a stored procedure argument to the DataRow column of the same
            // name; sizes such as 20 or 150 are character limits for the VarWChar values.
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DateCreated", "DateCreated", OleDbType.DBTimeStamp));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Version", "Version", OleDbType.VarWChar, 20));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Developer", "Developer", OleDbType.VarWChar, 50));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@RequiredChangeID", "RequiredChangeID", OleDbType.Integer));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Note", "Note", OleDbType.VarWChar));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DateUpdated", "DateUpdated", OleDbType.DBTimeStamp));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@EmpUpdated", "EmpUpdated", OleDbType.VarWChar, 150));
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
            // DateCreated is the key: the Original row version lets the procedure find the stored
            // row even when the key itself was edited in the dataset.
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DateCreatedOriginal", "DateCreated", OleDbType.DBTimeStamp, DataRowVersion.Original));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DateCreated", "DateCreated", OleDbType.DBTimeStamp));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Version", "Version", OleDbType.VarWChar, 20));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Developer", "Developer", OleDbType.VarWChar, 50));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@RequiredChangeID", "RequiredChangeID", OleDbType.Integer));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Note", "Note", OleDbType.VarWChar));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DateUpdated", "DateUpdated", OleDbType.DBTimeStamp));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@EmpUpdated", "EmpUpdated", OleDbType.VarWChar, 150));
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
            // Only the key is passed on delete, so the procedure removes rows by DateCreated
            // alone.
            deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DateCreated", "DateCreated", OleDbType.DBTimeStamp));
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
				// FirstReturnedRecord copies the first row the procedure returns back into the
				// DataRow, so values set by the database show in the dataset after the insert.
				insertCommand.CommandText = InsertCommandName;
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
				// The delete command keeps the default UpdatedRowSource.
				AddDeleteCommandParameters(deleteCommand);
				AdapterCommands.DeleteCommand = deleteCommand;
			}
			else
			{
				// Open database connection
				DbConnection.Open();

				// Insert
				AdapterCommands.InsertCommand.Connection = (IDbConnection)DbConnection.Connection;
				// Reused commands are bound again to the current connection and transaction, so a
				// call made inside a transaction runs its statements within it.
				AdapterCommands.InsertCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
    
				// Update
				AdapterCommands.UpdateCommand.Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.UpdateCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
    
				// Delete
				AdapterCommands.DeleteCommand.Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.DeleteCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
			}

			// The connection is opened before the try, so a failure while building the commands
			// leaves it open; a failure during Adapter.Update still reaches Close.
			try
			{
				// The result adds the base count to the rows the adapter changed; with no changes
				// in the dataset this adds zero.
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

			// Runs the select-all procedure and adds its count to whatever the base Fill loaded.
			IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			selectCommand.CommandText = SelectAllCommandName;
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
			// An empty TableName is replaced with the view name, so the caller's query object is
			// changed by this call.
			if (queryDefinition == null)
				throw new System.ArgumentNullException("queryDefinition");

			// Query is constructed formed the _Query subclass. Set
			// the type of Sql Command depending upon the table name
            // specified in the query object.
			// Call BuildCommand to fill in aggregate information.
			IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.Text);
            // A null TableName would throw here rather than fall back to the view.
            if (queryDefinition.TableName.Length == 0)
				queryDefinition.TableName = "view_zsVersion";
			// BuildCommand writes the SQL text into the Text command.
			queryDefinition.BuildCommand(selectCommand);

			// insert dynamic query information
			return LoadFromCommand(dataSetFill, selectCommand);    
		}
		#endregion
		#region CustomSelectMethodsSection

		/// <summary>
		/// Fill by DateCreated.
		/// </summary>
		/// <param name="dataSetFill">A dataset to be populated from the underlying data store.</param>
		/// <param name="DateCreated">Date Entry was Created</param>
        /// <returns>An integer value indicating the number of rows affected.</returns>
		public int FillByDateCreated(DataSet dataSetFill, DateTime DateCreated) 
		{


			IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			selectCommand.CommandText = SelectByDateCreatedCommandName;
            // The date is passed as DBTimeStamp, so the match is on the full timestamp and not
            // just the day.
            selectCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DateCreated", OleDbType.DBTimeStamp, DateCreated));

			return LoadFromCommand(dataSetFill, selectCommand);
		}
		#endregion
	}
}

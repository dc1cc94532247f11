using System;
using System.Data;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
    
    /// <summary>
	///		Business object abstract class for QryTablePrimaryKeySummary.
	/// </summary>
	/// <remarks>
	///		Data Adapter base class for QryTablePrimaryKeySummary object. ***DO NOT CHANGE***
	/// </remarks>
    public abstract class QryTablePrimaryKeySummaryDataAdapterBase : DataAccessObject
    {
		/// <summary>
		///		Constructor using an existing database connection
		/// </summary>
		/// <remarks>
		///		Constructor class. ***DO NOT CHANGE***
		/// </remarks>
		protected QryTablePrimaryKeySummaryDataAdapterBase(DatabaseConnection dbconnection) : this()
		{
			// The adapter joins the caller's connection and transaction, so its commands run
			// inside whatever unit of work that connection already holds.
			UseConnectionAndTransaction(dbconnection);
		}


		/// <summary>
		/// This procedure name is kept for derived classes. No method in this class runs it.
		/// </summary>
		protected string SelectByCommandName = "gp_QryTablePrimaryKeySummary_SelectBy";


		/// <summary>
		///		Default Constructor
		/// </summary>
		/// <remarks>
		///		Default Constructor class. ***DO NOT CHANGE***
		/// </remarks>
		public QryTablePrimaryKeySummaryDataAdapterBase()
		{
			// These procedure names are read only when Update first builds its commands.
			InsertCommandName = "gp_QryTablePrimaryKeySummary_Insert";
			UpdateCommandName = "gp_QryTablePrimaryKeySummary_Update";
			DeleteCommandName = "gp_QryTablePrimaryKeySummary_Delete";
			SelectAllCommandName = "gp_QryTablePrimaryKeySummary_SelectAll";
			
			// This maps the adapter's default "Table" result to the QryTablePrimaryKeySummary
			// DataTable.
			Adapter.TableMappings.Add("Table", "QryTablePrimaryKeySummary");
		}

        protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
        {
            return CommonFactory.CreateDataObjectFactory();
        }

    
    	/// <summary>
		///		Adds new Insert command parameters
		/// </summary>
		/// <param name="insertCommand">
		///		Insert Command object
		/// </param>
		/// <remarks>
		///		AddInsertCommandParameters method. ***DO NOT CHANGE***
		/// </remarks>
		protected override void AddInsertCommandParameters(IDbCommand insertCommand)
		{
			base.AddInsertCommandParameters(insertCommand);
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TableIndexCount", "TableIndexCount", global::System.Data.OleDb.OleDbType.Integer));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@PrimaryKey", "PrimaryKey", global::System.Data.OleDb.OleDbType.Boolean));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TableName", "TableName", global::System.Data.OleDb.OleDbType.VarWChar, 255));
			
		}

		/// <summary>
		///		Adds new Update command parameters
		/// </summary>
		/// <param name="updateCommand">
		///		Update Command object
		/// </param>
		/// <remarks>
		///		AddUpdateCommandParameters method. ***DO NOT CHANGE***
		/// </remarks>
		protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
		{
			base.AddUpdateCommandParameters(updateCommand);
			// Update sends only current values, with no Original versions, so the procedure gets
			// no earlier key to find the row by.
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TableIndexCount", "TableIndexCount", global::System.Data.OleDb.OleDbType.Integer));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@PrimaryKey", "PrimaryKey", global::System.Data.OleDb.OleDbType.Boolean));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TableName", "TableName", global::System.Data.OleDb.OleDbType.VarWChar, 255));
			
		}

		/// <summary>
		///		Adds new Delete command parameters
		/// </summary>
		/// <param name="deleteCommand">
		///		Delete Command object
		/// </param>
		/// <remarks>
		///		AddDeleteCommandParameters method. ***DO NOT CHANGE***
		/// </remarks>
		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
		{
			// Delete adds no parameters of its own, so the delete procedure receives only what the
			// base class adds.
			base.AddDeleteCommandParameters(deleteCommand);
			
		}

		/// <summary>
		///		Saves a specific QryTablePrimaryKeySummaryDataSet instance using the configured SQL statements and commands.
		/// </summary>
		/// <param name="dataSetUpdate">QryTablePrimaryKeySummaryDataSet instance to be saved</param>
		/// <returns>Number of records affected</returns>
		/// <remarks>
		///		***DO NOT CHANGE***
		///		Update method.
		/// </remarks>
		public override int Update(DataSet dataSetUpdate)
		{
			int retValue = base.Update(dataSetUpdate);
			// The commands are built only on the first save, with the null insert command as the
			// signal. Later saves reuse them and only rebind them to the current connection and
			// transaction.
			if( AdapterCommands.InsertCommand == null )
			{
				DbConnection.Open();

				// Insert Command
				IDbCommand insertCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				insertCommand.CommandText = InsertCommandName;
				// FirstReturnedRecord copies the first row the procedure returns back into the
				// DataRow.
				insertCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddInsertCommandParameters(insertCommand);
				AdapterCommands.InsertCommand = insertCommand;

				// Update Command
				IDbCommand updateCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				updateCommand.CommandText = UpdateCommandName;
				updateCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddUpdateCommandParameters(updateCommand);
				AdapterCommands.UpdateCommand = updateCommand;

				// Delete Command
				IDbCommand deleteCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				deleteCommand.CommandText = DeleteCommandName;
				AddDeleteCommandParameters(deleteCommand);
				AdapterCommands.DeleteCommand = deleteCommand;
			}
			else
			{
				// Reused commands may hold an earlier connection or transaction, so they are
				// rebound before each save.
				DbConnection.Open();

				//	All other updates are connected
				AdapterCommands.InsertCommand.Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.InsertCommand.Transaction = (IDbTransaction)DbConnection.Transaction;

				AdapterCommands.UpdateCommand.Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.UpdateCommand.Transaction = (IDbTransaction)DbConnection.Transaction;

				AdapterCommands.DeleteCommand.Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.DeleteCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
			}
			
			// The connection is closed even if the save throws. The Open here and the Close in the
			// finally block must stay paired.
			try
			{
				return retValue + Adapter.Update(dataSetUpdate);
			}
			
			finally
			{
				DbConnection.Close();
			}
		}

		/// <summary>
		///		Fills a QryTablePrimaryKeySummaryDataSet with values from the Data Source using the configured SQL statements and commands.
		/// </summary>
		/// <param name="dataSetFill">QryTablePrimaryKeySummaryDataSet instance to be filled</param>
		/// <returns>Number of records found</returns>
		/// <remarks>
		///		***DO NOT CHANGE***
		///		Fill method.
		/// </remarks>
		public override int Fill(DataSet dataSetFill)
		{
			int retValue = base.Fill(dataSetFill);
			IDbCommand command = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			command.CommandText = SelectAllCommandName;
			return retValue + LoadFromCommand(dataSetFill, command);
		}

		public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			if (queryDefinition == null)
			{
				throw new ArgumentNullException("queryDefinition");
			}

			IDbCommand command = DataObjectFactory.CreateCommand(DbConnection, CommandType.Text);
			
			if (queryDefinition.TableName.Length == 0)
			{
				// Unlike the other adapters, the default query target has the same name as the
				// DataTable, with no "view" prefix.
				queryDefinition.TableName = "QryTablePrimaryKeySummary";
			}

			queryDefinition.BuildCommand(command);
			return LoadFromCommand(dataSetFill, command);
		}
		
    }
}

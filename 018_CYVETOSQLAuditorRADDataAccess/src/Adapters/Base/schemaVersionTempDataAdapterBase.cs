using System;
using System.Data;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
    
    /// <summary>
	///		Business object abstract class for schemaVersionTemp.
	/// </summary>
	/// <remarks>
	///		Data Adapter base class for schemaVersionTemp object. ***DO NOT CHANGE***
	/// </remarks>
    public abstract class schemaVersionTempDataAdapterBase : DataAccessObject
    {
		/// <summary>
		///		Constructor using an existing database connection
		/// </summary>
		/// <remarks>
		///		Constructor class. ***DO NOT CHANGE***
		/// </remarks>
		protected schemaVersionTempDataAdapterBase(DatabaseConnection dbconnection) : this()
		{
			// The adapter joins the caller's connection and transaction, so its commands run
			// inside whatever unit of work that connection already holds.
			UseConnectionAndTransaction(dbconnection);
		}


		/// <summary>
		/// This procedure is run only by FillByidAndschema_ver. It is a field, not a constant, so a
		/// derived class can point it at another procedure.
		/// </summary>
		protected string SelectByidAndschema_verCommandName = "gp_schemaVersionTemp_SelectByidAndschema_ver";


		/// <summary>
		///		Default Constructor
		/// </summary>
		/// <remarks>
		///		Default Constructor class. ***DO NOT CHANGE***
		/// </remarks>
		public schemaVersionTempDataAdapterBase()
		{
			// These procedure names are picked up by Update and Fill. Update reads them only the
			// first time it builds its commands, so changing them later has no effect on saves.
			InsertCommandName = "gp_schemaVersionTemp_Insert";
			UpdateCommandName = "gp_schemaVersionTemp_Update";
			DeleteCommandName = "gp_schemaVersionTemp_Delete";
			SelectAllCommandName = "gp_schemaVersionTemp_SelectAll";
			
			// This maps the adapter's default result table name "Table" to "schemaVersionTemp", so
			// Fill loads rows into that table in the DataSet and Update reads them from it.
			Adapter.TableMappings.Add("Table", "schemaVersionTemp");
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
			// Each parameter's source column must match a column in the schemaVersionTemp table.
			// The parameter names must match the stored procedure's arguments by name.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@id", "id", global::System.Data.OleDb.OleDbType.Integer));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@schema_ver", "schema_ver", global::System.Data.OleDb.OleDbType.Integer));
			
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
			// The "Original" parameters carry the key values as they were loaded, so the procedure
			// can find the row even if id or schema_ver was changed in memory.
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@idOriginal", "id", global::System.Data.OleDb.OleDbType.Integer, global::System.Data.DataRowVersion.Original));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@id", "id", global::System.Data.OleDb.OleDbType.Integer));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@schema_verOriginal", "schema_ver", global::System.Data.OleDb.OleDbType.Integer, global::System.Data.DataRowVersion.Original));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@schema_ver", "schema_ver", global::System.Data.OleDb.OleDbType.Integer));
			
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
			base.AddDeleteCommandParameters(deleteCommand);
			// Delete passes the current id and schema_ver values. For a deleted row these are the
			// values it held before deletion.
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@id", "id", global::System.Data.OleDb.OleDbType.Integer));
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@schema_ver", "schema_ver", global::System.Data.OleDb.OleDbType.Integer));
			
		}

		/// <summary>
		///		Saves a specific schemaVersionTempDataSet instance using the configured SQL statements and commands.
		/// </summary>
		/// <param name="dataSetUpdate">schemaVersionTempDataSet instance to be saved</param>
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
				// FirstReturnedRecord writes the first row the procedure returns back into the
				// DataRow, so values set on the server become visible in memory.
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
				// Reused commands may still point at an earlier connection or transaction, so they
				// are rebound here before the adapter runs them.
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
				// The result is the base class count plus the rows the adapter saved through these
				// commands.
				return retValue + Adapter.Update(dataSetUpdate);
			}
			
			finally
			{
				DbConnection.Close();
			}
		}

		/// <summary>
		///		Fills a schemaVersionTempDataSet with values from the Data Source using the configured SQL statements and commands.
		/// </summary>
		/// <param name="dataSetFill">schemaVersionTempDataSet instance to be filled</param>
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
				// An empty table name falls back to the view viewschemaVersionTemp, not the base
				// table, so ad-hoc queries read from the view by default.
				queryDefinition.TableName = "viewschemaVersionTemp";
			}

			queryDefinition.BuildCommand(command);
			return LoadFromCommand(dataSetFill, command);
		}

		public int FillByidAndschema_ver(DataSet dataSetFill, System.Int32 id, System.Int32 schema_ver)
		{
			IDbCommand command = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			command.CommandText = SelectByidAndschema_verCommandName;
			
			// These are input values, not column mappings. The procedure filters on both parts of
			// the composite key.
			command.Parameters.Add(DataObjectFactory.CreateCommandParameter("@id", global::System.Data.OleDb.OleDbType.Integer, id));
			command.Parameters.Add(DataObjectFactory.CreateCommandParameter("@schema_ver", global::System.Data.OleDb.OleDbType.Integer, schema_ver));

			return LoadFromCommand(dataSetFill, command);        
		}
		
    }
}

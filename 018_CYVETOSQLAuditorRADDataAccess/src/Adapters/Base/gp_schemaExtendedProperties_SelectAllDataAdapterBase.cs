using System;
using System.Data;
using System.Data.OleDb;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
// Import the required namespaces
using CYVETO.SQLAuditor.RAD.Common;


namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
	/// <summary>
	/// Adapter for the gp_schemaExtendedProperties_SelectAll table. A row is identified by seven
	/// columns together: Level0Type, Level0Name, Level1Type, Level1Name, Level2Type, Level2Name and
	/// Name. Value is the only non-key column and is never used to locate a row.
	/// </summary>
	public abstract class gp_schemaExtendedProperties_SelectAllDataAdapterBase : DataAccessObject
	{
		#region Constructors and finalizers

		/// <summary>
		/// Chains to the parameterless constructor first, so the command names and the "Table"
		/// mapping exist before the shared connection and transaction are attached.
		/// </summary>
		protected gp_schemaExtendedProperties_SelectAllDataAdapterBase(DatabaseConnection dbconnection) : this()
		{
			// Using a connection and transaction; do not open or close
			UseConnectionAndTransaction(dbconnection);
		}
		#endregion


		#region Stored procedure names

		/// <summary>
		/// The seven-argument fill method uses this name. The name lists the key columns in the
		/// same order as that method's parameters.
		/// </summary>
		protected string SelectByLevel0TypeAndLevel0NameAndLevel1TypeAndLevel1NameAndLevel2TypeAndLevel2NameAndNameCommandName = "gp_gp_schemaExtendedProperties_SelectAll_SelectByLevel0TypeAndLevel0NameAndLevel1TypeAndLevel1NameAndLevel2TypeAndLevel2NameAndName";
		#endregion
		#region Constructors and finalizers

		public gp_schemaExtendedProperties_SelectAllDataAdapterBase()
		{
			InsertCommandName = "gp_gp_schemaExtendedProperties_SelectAll_Insert";
			UpdateCommandName = "gp_gp_schemaExtendedProperties_SelectAll_Update";
			DeleteCommandName = "gp_gp_schemaExtendedProperties_SelectAll_Delete";
			SelectAllCommandName = "gp_gp_schemaExtendedProperties_SelectAll_SelectAll";
			// Maps the default "Table" result to the gp_schemaExtendedProperties_SelectAll
			// DataTable. Fill loads into it and Update(DataSet) reads changes from it, so both
			// sides must keep this name.
			Adapter.TableMappings.Add("Table", "gp_schemaExtendedProperties_SelectAll");
		}
		#endregion


		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}


		#region Command parameter creation

		/// <summary>
		/// Parameter names, order and sizes must stay in step with the insert stored procedure.
		/// Each source column must exist in the DataTable.
		/// </summary>
		protected override void AddInsertCommandParameters(IDbCommand insertCommand)
		{
			base.AddInsertCommandParameters (insertCommand);
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter ("@Level0Type", "Level0Type", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter ("@Level0Name", "Level0Name", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter ("@Level1Type", "Level1Type", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter ("@Level1Name", "Level1Name", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter ("@Level2Type", "Level2Type", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter ("@Level2Name", "Level2Name", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter ("@Name", "Name", OleDbType.VarWChar, 255));
			// Value is declared without a size, unlike the 255-character key columns, so no length
			// is fixed on this side.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter ("@Value", "Value", OleDbType.VarWChar));
		}

		protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
		{
			base.AddUpdateCommandParameters (updateCommand);
			// Every key column is sent twice: the Original version finds the existing row, and the
			// current version gives its new value. Without the Original values, an edit to any key
			// column would leave the procedure matching on the edited key.
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter ("@Level0TypeOriginal", "Level0Type", OleDbType.VarWChar, 255, DataRowVersion.Original));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter ("@Level0Type", "Level0Type", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter ("@Level0NameOriginal", "Level0Name", OleDbType.VarWChar, 255, DataRowVersion.Original));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter ("@Level0Name", "Level0Name", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter ("@Level1TypeOriginal", "Level1Type", OleDbType.VarWChar, 255, DataRowVersion.Original));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter ("@Level1Type", "Level1Type", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter ("@Level1NameOriginal", "Level1Name", OleDbType.VarWChar, 255, DataRowVersion.Original));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter ("@Level1Name", "Level1Name", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter ("@Level2TypeOriginal", "Level2Type", OleDbType.VarWChar, 255, DataRowVersion.Original));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter ("@Level2Type", "Level2Type", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter ("@Level2NameOriginal", "Level2Name", OleDbType.VarWChar, 255, DataRowVersion.Original));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter ("@Level2Name", "Level2Name", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter ("@NameOriginal", "Name", OleDbType.VarWChar, 255, DataRowVersion.Original));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter ("@Name", "Name", OleDbType.VarWChar, 255));
			// Value has no Original counterpart because it is not part of the key.
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter ("@Value", "Value", OleDbType.VarWChar));
		}

		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
		{
			base.AddDeleteCommandParameters (deleteCommand);
			// The delete takes all seven key columns and nothing else.
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter ("@Level0Type", "Level0Type", OleDbType.VarWChar, 255));
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter ("@Level0Name", "Level0Name", OleDbType.VarWChar, 255));
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter ("@Level1Type", "Level1Type", OleDbType.VarWChar, 255));
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter ("@Level1Name", "Level1Name", OleDbType.VarWChar, 255));
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter ("@Level2Type", "Level2Type", OleDbType.VarWChar, 255));
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter ("@Level2Name", "Level2Name", OleDbType.VarWChar, 255));
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter ("@Name", "Name", OleDbType.VarWChar, 255));
		}

		#endregion


		#region Update and Fill overrides

		/// <summary>
		/// Runs the base update, then sends this DataSet's changes through the cached commands. The
		/// result is the sum of both row counts.
		/// </summary>
		public override int Update(DataSet dataSetUpdate)
		{
			int rowsAffected = base.Update (dataSetUpdate);

			// Create commands if they haven't already been created
			if (AdapterCommands.InsertCommand == null)
			{
				// Create and prepare insert command
				DbConnection.Open();
				// The check above tests only InsertCommand, which stands for all three commands
				// because this branch always creates them together.
				IDbCommand insertCommand = DataObjectFactory.CreateCommand (DbConnection, CommandType.StoredProcedure);
				insertCommand.CommandText = InsertCommandName;
				// The first row the procedure returns is copied back into the DataRow, so
				// server-set values replace the local ones.
				insertCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddInsertCommandParameters (insertCommand);
				AdapterCommands.InsertCommand = insertCommand;

				// Create and prepare update command
				IDbCommand updateCommand = DataObjectFactory.CreateCommand (DbConnection, CommandType.StoredProcedure);
				updateCommand.CommandText = UpdateCommandName;
				updateCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddUpdateCommandParameters (updateCommand);
				AdapterCommands.UpdateCommand = updateCommand;

				// Create and prepare delete command
				IDbCommand deleteCommand = DataObjectFactory.CreateCommand (DbConnection, CommandType.StoredProcedure);
				deleteCommand.CommandText = DeleteCommandName;
				AddDeleteCommandParameters (deleteCommand);
				AdapterCommands.DeleteCommand = deleteCommand;
			}
			else
			{
				// Commands have been created already
				DbConnection.Open();
				// The cached commands still hold the connection and transaction from an earlier
				// call. Rebinding makes them run inside the transaction DbConnection holds now.
				AdapterCommands.InsertCommand.Connection = (IDbConnection) DbConnection.Connection;
				AdapterCommands.InsertCommand.Transaction = (IDbTransaction) DbConnection.Transaction;
				AdapterCommands.UpdateCommand.Connection = (IDbConnection) DbConnection.Connection;
				AdapterCommands.UpdateCommand.Transaction = (IDbTransaction) DbConnection.Transaction;
				AdapterCommands.DeleteCommand.Connection = (IDbConnection) DbConnection.Connection;
				AdapterCommands.DeleteCommand.Transaction = (IDbTransaction) DbConnection.Transaction;
			}

			// Close runs even when Adapter.Update throws.
			try
			{
				// Perform the update
				return rowsAffected + Adapter.Update (dataSetUpdate);
			}
			finally
			{
				DbConnection.Close();
			}
		}


		/// <summary>
		/// Rows loaded here use the same mapping Update uses, so the DataSet can be sent back
		/// through Update. A new command is built on each call.
		/// </summary>
		public override int Fill(DataSet dataSetFill)
		{
			// Populates a DataSet with records from the data store by executing the SelectAll stored procedure
			// The benefits are that DataSet can be updated by executing the Update method, and the adapter is ready
			// for Inserts, Updates, and Deletes without additional work
			int rowsAffected = base.Fill (dataSetFill);
			IDbCommand selectAllCommand = DataObjectFactory.CreateCommand (DbConnection, CommandType.StoredProcedure);
			selectAllCommand.CommandText = SelectAllCommandName;
			return rowsAffected + LoadFromCommand(dataSetFill, selectAllCommand);
		}

		/// <summary>
		/// <para>This method fills a DataSet with records executed from the given Query object.</para>
		/// <para>The benefit of using this method is that a specific view of the database can be specified
		/// at run-time using a Query object. With that said, the DataSet will NOT be updatable because no Query
		/// object is valid for an Update operation. In addition, the adapter will NOT be ready for                   Insert/Update/Delete operations.</para>
		/// <param name="dataSetFill">The DataSet to fill with records.</param>
		/// <param name="queryDefinition">The Query object to use to create the SQL command</param>
		/// <returns>The number of rows added to or refreshed in the DataSet.</returns>
		/// <remarks>
		/// <example>
		/// <para>Example usage with Query object using User-defined search condition:</para>
		/// <para><c>// Create a new database filter</para>
		/// <para>SqlDatabaseFilter filter = new SqlDatabaseFilter();</para>
		/// <para>filter.AddParameter(new DatabaseParameter("@Description", OleDbType.VarChar, 50, ParameterDirection.Input, "Bill"));</para>
		/// <para>filter.SqlSearchCondition = "Description LIKE @Description";</para>
		/// <para></para>
		/// <para>// Create a new Query</para>
		/// <para>Query query = new Query();</para>
		/// <para>query.TableName = "Product";</para>
		/// <para>query.AddFilter(filter);</para>
		/// <para></para>
		/// <para>// Fill the DataSet like this, passing in Query object</para>
		/// <para>ProductDA.FillByQuery(Northwind.Product, query);</para>
		/// </example>
		/// </remarks>
		/// </summary>
		public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			// A null query is rejected before any command is created.
			if (queryDefinition == null)
			{
				throw new ArgumentNullException("queryDefinition");
			}

			// Create the command using the Query object
			IDbCommand selectByQueryCommand = DataObjectFactory.CreateCommand (DbConnection, CommandType.Text);
			// The fallback applies only when TableName is empty. It writes into the caller's
			// Query, which keeps the name afterwards.
			if (queryDefinition.TableName.Length == 0)
			{
				// Set a default table name; this may be overwritten by a BuildCommand call
				queryDefinition.TableName = "gp_schemaExtendedProperties_SelectAll";
			}
			// The command is plain text because the Query supplies the SQL rather than a procedure
			// name.
			queryDefinition.BuildCommand (selectByQueryCommand);
			return LoadFromCommand (dataSetFill, selectByQueryCommand);
		}
		#endregion


		#region Database operations

		/// <summary>
		/// This fill method fills the given DataSet at run-time by calling the SelectBy stored procedure.
		/// </summary>
		/// <param name="dataSetFill">The DataSet to fill with records.</param>
		
		public int FillByLevel0TypeAndLevel0NameAndLevel1TypeAndLevel1NameAndLevel2TypeAndLevel2NameAndName(DataSet dataSetFill, string Level0Type, string Level0Name, string Level1Type, string Level1Name, string Level2Type, string Level2Name, string Name)
		{
			// Each call builds a new command. The seven arguments are bound in key order, directly
			// rather than through source columns.
			IDbCommand selectCommand = DataObjectFactory.CreateCommand (DbConnection, CommandType.StoredProcedure);
			selectCommand.CommandText = SelectByLevel0TypeAndLevel0NameAndLevel1TypeAndLevel1NameAndLevel2TypeAndLevel2NameAndNameCommandName;

			// Create the stored procedure command parameters and set the values
			selectCommand.Parameters.Add (DataObjectFactory.CreateCommandParameter ("@Level0Type", OleDbType.VarWChar, 255, Level0Type));
			selectCommand.Parameters.Add (DataObjectFactory.CreateCommandParameter ("@Level0Name", OleDbType.VarWChar, 255, Level0Name));
			selectCommand.Parameters.Add (DataObjectFactory.CreateCommandParameter ("@Level1Type", OleDbType.VarWChar, 255, Level1Type));
			selectCommand.Parameters.Add (DataObjectFactory.CreateCommandParameter ("@Level1Name", OleDbType.VarWChar, 255, Level1Name));
			selectCommand.Parameters.Add (DataObjectFactory.CreateCommandParameter ("@Level2Type", OleDbType.VarWChar, 255, Level2Type));
			selectCommand.Parameters.Add (DataObjectFactory.CreateCommandParameter ("@Level2Name", OleDbType.VarWChar, 255, Level2Name));
			selectCommand.Parameters.Add (DataObjectFactory.CreateCommandParameter ("@Name", OleDbType.VarWChar, 255, Name));

			// Populate the DataSet with the row from the given primary key by invoking LoadFromCommand
			return LoadFromCommand (dataSetFill, selectCommand);
		}
		#endregion
	}
}

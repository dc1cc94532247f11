using System;
using System.Data;
using System.Data.OleDb;
using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
	/// <summary>
	/// Automatically generated strongly type Data Access Objects (DataAdapters)
	/// This file contains the Adapters that have all the base specific routines.
	/// 
	/// DataAdapters are a low generic Data access patterns for working with data.
	/// Modifications to this file will be lost after your code is regenerated.
	/// In most cases you should use the companion object "gp_schemaDatabases_SelectAllDataAdapter" located in
	/// "gp_schemaDatabases_SelectAllDataAdapter.cs".
	/// 
	/// Please use code access security to limit the creation of this component in applications
	/// </summary>
	public abstract class gp_schemaDatabases_SelectAllDataAdapterBase : DataAccessObject
	{  // base class

		/// <summary>
		/// Stored procedure behind FillByDatabaseServerAndDatabaseName; the name must match the
		/// procedure in the database exactly.
		/// </summary>
		protected string SelectByDatabaseServerAndDatabaseNameCommandName = "gp_gp_schemaDatabases_SelectAll_SelectByDatabaseServerAndDatabaseName";

		//the class is marked abstract, cannot be instantiated

		protected gp_schemaDatabases_SelectAllDataAdapterBase(DatabaseConnection dbconnection) : this()
		{
			// Runs after the parameterless constructor has set the command names and table
			// mapping, so the shared connection and transaction are attached to a fully configured
			// adapter.
			UseConnectionAndTransaction(dbconnection);
		}

		/// <summary>
		/// Command names here are stored procedure names; Update and Fill build their commands from
		/// them, so renaming a procedure in the database means changing it here too.
		/// </summary>
		public gp_schemaDatabases_SelectAllDataAdapterBase() 
		{
			//set the Insert, Update, Delete, and SelectAll commands
			this.InsertCommandName = "gp_gp_schemaDatabases_SelectAll_Insert";
			this.UpdateCommandName = "gp_gp_schemaDatabases_SelectAll_Update";
			this.DeleteCommandName = "gp_gp_schemaDatabases_SelectAll_Delete";
			this.SelectAllCommandName = "gp_gp_schemaDatabases_SelectAll_SelectAll";

			//Asssign the default table to "gp_schemaDatabases_SelectAll"
			this.Adapter.TableMappings.Add("Table", "gp_schemaDatabases_SelectAll");
		}

		/// <summary>
		/// Every command and parameter in this adapter is created through this factory, so a
		/// different factory changes how all of them are built.
		/// </summary>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			//a specific factory can be used to customize the creation of parameters and Data Access Objects
			return CYVETO.SQLAuditor.RAD.Common.CommonFactory.CreateDataObjectFactory();
		}

		#region Add Insert, Update, Delete Commands
		/// <summary>
		/// Parameter names and order must match the insert procedure's signature. The second
		/// argument is the source column in the row, so each value is taken from that column of the
		/// row being inserted.
		/// </summary>
		protected override void AddInsertCommandParameters(IDbCommand insertCommand)
		{
			//inherit generic parameters
			base.AddInsertCommandParameters(insertCommand);

			// add the parameters.  the parameters can have specific names without a source column name, look in 
			// the stored procedure for the name of the parameter and the type
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DatabaseServer", "DatabaseServer", OleDbType.VarWChar, 255));
			// DatabaseServer and DatabaseName together identify a row; the delete and select-by
			// procedures take the same pair.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DatabaseName", "DatabaseName", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DatabaseCurrent", "DatabaseCurrent", OleDbType.Boolean));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Version", "Version", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Collation", "Collation", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TimesProcessed", "TimesProcessed", OleDbType.Integer));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@SecondsAverage", "SecondsAverage", OleDbType.Integer));
			// DBTimeStamp carries date and time, so LastProcessedDate keeps its time of day.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@LastProcessedDate", "LastProcessedDate", OleDbType.DBTimeStamp));
		}

		/// <summary>
		/// Both the old and the new key values are passed, so the procedure can locate the row by
		/// its original key even when the update changes the key.
		/// </summary>
		protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
		{
			//inherit generic parameters
			base.AddUpdateCommandParameters(updateCommand);

			//note the Original data row values include the field name converted into a valid parameter name separated to differentiate between the default
			// 		and original values
			//the new values are assigned "as is" (field name)

			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DatabaseServerOriginal", "DatabaseServer", OleDbType.VarWChar, 255, DataRowVersion.Original));
			// The new value of the same column; an edit to DatabaseServer reaches the procedure
			// here, while the row is still found through @DatabaseServerOriginal.
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DatabaseServer", "DatabaseServer", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DatabaseNameOriginal", "DatabaseName", OleDbType.VarWChar, 255, DataRowVersion.Original));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DatabaseName", "DatabaseName", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DatabaseCurrent", "DatabaseCurrent", OleDbType.Boolean));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Version", "Version", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Collation", "Collation", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TimesProcessed", "TimesProcessed", OleDbType.Integer));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@SecondsAverage", "SecondsAverage", OleDbType.Integer));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@LastProcessedDate", "LastProcessedDate", OleDbType.DBTimeStamp));
		}

		/// <summary>
		/// Delete identifies the row by key only. Without a DataRowVersion these take the current
		/// values, which for a deleted row are not readable as Current, so the factory's default
		/// version decides what is sent.
		/// </summary>
		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
		{
			//inherit generic parameters
			base.AddDeleteCommandParameters(deleteCommand);

			// add the parameters.  the parameters can have specific names without a source column name, look in 
			// the stored procedure for the name of the parameter and the type

			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DatabaseServer", "DatabaseServer", OleDbType.VarWChar, 255));
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DatabaseName", "DatabaseName", OleDbType.VarWChar, 255));
		}
		#endregion

		#region Update() and Fill() Methods
		/// <summary>
		/// Commands are created on the first call and kept for later calls; later calls only rebind
		/// them to the current connection and transaction. The result is the base update count plus
		/// the rows the adapter changed.
		/// </summary>
		public override int Update(DataSet dataSetUpdate)
		{
			//implements the base update to apply the insert, update, and delete
			int returnValue = base.Update (dataSetUpdate);

			//create the update commands when needed

			if (AdapterCommands.InsertCommand == null)
			{
				//open a database connection
				DbConnection.Open();

				//create the insert command
				IDbCommand insertCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				insertCommand.CommandText = this.InsertCommandName;
				// Values in the first row the insert procedure returns are copied back into the
				// DataRow, such as generated or defaulted columns.
				insertCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord; //fields with auto-inc values will be updated

				AddInsertCommandParameters(insertCommand);
				
				// Setting InsertCommand makes it non-null, so the create branch runs only once per
				// adapter instance.
				AdapterCommands.InsertCommand = insertCommand;

				//create the update command
				IDbCommand updateCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				updateCommand.CommandText = this.UpdateCommandName;
				// Values from the first returned row overwrite the updated DataRow, so what the
				// procedure returns must match the column names.
				updateCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord; //fields with auto-upd values will be updated

				AddUpdateCommandParameters(updateCommand);
				
				AdapterCommands.UpdateCommand = updateCommand;

				//create the delete command
				IDbCommand deleteCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				// No UpdatedRowSource is set here, so the command's default applies to what a
				// delete returns.
				deleteCommand.CommandText = this.DeleteCommandName;

				AddDeleteCommandParameters(deleteCommand);
				
				AdapterCommands.DeleteCommand = deleteCommand;				
			}
			else
			{
				//open a database connection
				DbConnection.Open();

				//adjust the associated connections
				AdapterCommands.InsertCommand.Connection = DbConnection.Connection;
				// Rebinding is needed because these commands were created against an earlier
				// connection or transaction and would otherwise run outside the current one.
				AdapterCommands.InsertCommand.Transaction = DbConnection.Transaction;

				AdapterCommands.UpdateCommand.Connection = DbConnection.Connection;
				AdapterCommands.UpdateCommand.Transaction = DbConnection.Transaction;

				AdapterCommands.DeleteCommand.Connection = DbConnection.Connection;
				AdapterCommands.DeleteCommand.Transaction = DbConnection.Transaction;
			}

			// The connection is opened before this try block; if anything above fails, Close in
			// finally is not reached.
			try
			{
				// The adapter sends each added, modified or deleted row to the matching command;
				// rows left unchanged send nothing.
				return returnValue + this.Adapter.Update(dataSetUpdate);
			}
			finally
			{
				//close the database
				DbConnection.Close();
			}
		}

		/// <summary>
		/// The result is the base count plus the rows loaded by the select-all procedure.
		/// </summary>
		public override int Fill(DataSet dataSetFill)
		{
			//implements the base fill to do base operations
			int returnValue = base.Fill (dataSetFill);

			//fills from the select all
			IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			selectCommand.CommandText = this.SelectAllCommandName;

			//load the command, add the RAD.AppFramework rows to the dataset
			return returnValue + LoadFromCommand(dataSetFill, selectCommand);
		}

		/// <summary>
		/// Runs the query built by the Query object as text, not as a stored procedure. A null
		/// query throws; an empty TableName is replaced with the default table so the rows land
		/// where Fill puts them.
		/// </summary>
		public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			//a query must be passed
			if (queryDefinition == null)
				throw new ArgumentNullException("queryDefinition");

			//query associated with this connection
			IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.Text);

			//a TableName must be assigned
			if (queryDefinition.TableName.Length == 0)
				queryDefinition.TableName = "gp_schemaDatabases_SelectAll";

			//takes the definition and assigns the query and parameters
			queryDefinition.BuildCommand(selectCommand);

			//return the number of rows added
			return LoadFromCommand(dataSetFill, selectCommand);
		}

		/// <summary>
		/// Returns the number of rows loaded; 0 when no row matches both server and name.
		/// </summary>
		public int FillByDatabaseServerAndDatabaseName(DataSet dataSetFill, string DatabaseServer,string DatabaseName)
		{
			//Execute the stored procedure SelectByDatabaseServerAndDatabaseName

			//fills from a specific SELECT procedure
			IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			selectCommand.CommandText = this.SelectByDatabaseServerAndDatabaseNameCommandName;

			// Parameters
			selectCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DatabaseServer", OleDbType.VarWChar, 255, DatabaseServer));
			// Both values are limited to 255 characters, the same size as the insert and update
			// parameters.
			selectCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DatabaseName", OleDbType.VarWChar, 255, DatabaseName));

			//load the command, add the RAD.AppFramework rows to the dataset
			return LoadFromCommand(dataSetFill, selectCommand);
		}

		#endregion
	}
}

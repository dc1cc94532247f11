/*
 * Maps the gp_schemaStoredProceduresParameters_SelectAll table to stored procedures that read and
 * write rows with ID, Order, ParameterName, ParameterType, ParameterLength and OutputParameter
 * columns. Rows are addressed by ID together with ParameterName. The parameterless constructor
 * names the insert, update, delete and select-all procedures and maps the adapter's default result
 * table. The other constructor then adopts a given connection and transaction. Fill, FillByQuery
 * and FillByIDAndParameterName each build one command and pass it to LoadFromCommand. Update
 * builds its three write commands once from the Add…CommandParameters hooks, and on later calls
 * only re-points them at the current connection and transaction.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
	using System;
	using System.Data;
	using System.Data.OleDb;
	using System.Data.SqlClient;

	using global::RAD.AppFramework;
	using global::RAD.AppFramework.Data;
	using global::RAD.AppFramework.QueryObjects;

	using CYVETO.SQLAuditor.RAD.DataAccess;
	using CYVETO.SQLAuditor.RAD.DataAccess.Readers;
	using CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base;

	/// <summary>
	/// Base class implementation of the gp_schemaStoredProceduresParameters_SelectAllDataAdapterBase.
	/// </summary>
	public abstract class gp_schemaStoredProceduresParameters_SelectAllDataAdapterBase : DataAccessObject
	{
		/// <summary>
		/// A default constructor that instantiates the object using the connection string of the factory.
		/// </summary>
		protected gp_schemaStoredProceduresParameters_SelectAllDataAdapterBase(DatabaseConnection dbconnection) : this()
		{
			// Runs after this() has set the procedure names and table mapping, so those are in
			// place before the given connection and transaction are adopted.
			this.UseConnectionAndTransaction(dbconnection);
		}

        /// <summary>
        /// Procedure name used only by FillByIDAndParameterName; as a field initializer it is set
        /// before either constructor body runs, and a derived class may replace it.
        /// </summary>
        protected string SelectByIDAndParameterNameCommandName = "gp_gp_schemaStoredProceduresParameters_SelectAll_SelectByIDAndParameterName";
        
        /// <summary>
		/// A default constructor that instantiates the object using the connection string of the base object.
		/// </summary>
		public gp_schemaStoredProceduresParameters_SelectAllDataAdapterBase() : base()
		{
			InsertCommandName = "gp_gp_schemaStoredProceduresParameters_SelectAll_Insert";
			UpdateCommandName = "gp_gp_schemaStoredProceduresParameters_SelectAll_Update";
			DeleteCommandName = "gp_gp_schemaStoredProceduresParameters_SelectAll_Delete";
			SelectAllCommandName = "gp_gp_schemaStoredProceduresParameters_SelectAll_SelectAll";
			
			// ADO.NET adapters name an unmapped first result set "Table"; this mapping puts filled
			// rows into a DataTable named gp_schemaStoredProceduresParameters_SelectAll, the same
			// name FillByQuery uses as its default.
			Adapter.TableMappings.Add("Table", "gp_schemaStoredProceduresParameters_SelectAll");
		}

		#region AdapterBase Methods
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			// Supplies the shared factory from CommonFactory instead of leaving the choice to the
			// base class.
			return CYVETO.SQLAuditor.RAD.Common.CommonFactory.CreateDataObjectFactory();
		}
		
		protected override void AddInsertCommandParameters(IDbCommand insertCommand)
		{
			// Base parameters are added first, then one parameter per column, each bound to the
			// source column of the same name so ADO.NET takes its value from the row being
			// inserted.
			base.AddInsertCommandParameters(insertCommand);

			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter(
				"@ID", 
				"ID",
				System.Data.OleDb.OleDbType.Integer)
			);
			
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter(
				"@Order", 
				"Order",
				System.Data.OleDb.OleDbType.Integer)
			);
			
			// Text columns are declared as VarWChar with size 255, the same size
			// FillByIDAndParameterName uses for its ParameterName argument.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter(
				"@ParameterName", 
				"ParameterName",
				System.Data.OleDb.OleDbType.VarWChar,
				255)
			);
			
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter(
				"@ParameterType", 
				"ParameterType",
				System.Data.OleDb.OleDbType.VarWChar,
				255)
			);
			
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter(
				"@ParameterLength", 
				"ParameterLength",
				System.Data.OleDb.OleDbType.Integer)
			);
			
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter(
				"@OutputParameter", 
				"OutputParameter",
				System.Data.OleDb.OleDbType.Boolean)
			);
			
		}

		protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
		{
			base.AddUpdateCommandParameters(updateCommand);

			// The Original row version sends ID and ParameterName as they were when loaded, next
			// to their current values, so a row whose key fields were edited can still be matched
			// to its stored record.
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter(
				"@IDOriginal", 
				"ID",
				System.Data.OleDb.OleDbType.Integer,
				DataRowVersion.Original)
			);
			
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter(
				"@ID", 
				"ID",
				System.Data.OleDb.OleDbType.Integer)
			);
			
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter(
				"@ParameterNameOriginal", 
				"ParameterName",
				System.Data.OleDb.OleDbType.VarWChar,
				255,
				DataRowVersion.Original)
			);
			
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter(
				"@ParameterName", 
				"ParameterName",
				System.Data.OleDb.OleDbType.VarWChar,
				255)
			);
			
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter(
				"@Order", 
				"Order",
				System.Data.OleDb.OleDbType.Integer)
			);
			
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter(
				"@ParameterType", 
				"ParameterType",
				System.Data.OleDb.OleDbType.VarWChar,
				255)
			);
			
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter(
				"@ParameterLength", 
				"ParameterLength",
				System.Data.OleDb.OleDbType.Integer)
			);
			
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter(
				"@OutputParameter", 
				"OutputParameter",
				System.Data.OleDb.OleDbType.Boolean)
			);
			
		}

		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
		{
			base.AddDeleteCommandParameters(deleteCommand);
			// Delete sends only the two key columns, ID and ParameterName; no other column values
			// reach the procedure.
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter(
				"@ID", 
				"ID",
				System.Data.OleDb.OleDbType.Integer)
			);
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter(
				"@ParameterName", 
				"ParameterName",
				System.Data.OleDb.OleDbType.VarWChar,
				255)
			);
		}

		public override int Update(DataSet dataSetUpdate)
		{
			// The base class's own update runs first, and its row count is added to the adapter's
			// count below.
			int rowsAffected = base.Update(dataSetUpdate);

			// The three write commands are always built together, so a null InsertCommand means
			// none exist yet; they are created once and reused on every later call.
			if (AdapterCommands.InsertCommand == null)
			{
				this.DbConnection.Open();
				IDbCommand insertCommand;

				insertCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
				insertCommand.CommandText = InsertCommandName;
				// FirstReturnedRecord copies the first row the procedure returns back into the
				// DataRow, so values the database sets or changes show up in the DataSet after the
				// update.
				insertCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddInsertCommandParameters(insertCommand);
				AdapterCommands.InsertCommand = insertCommand;

				IDbCommand updateCommand;
				updateCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
				updateCommand.CommandText = UpdateCommandName;
				updateCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddUpdateCommandParameters(updateCommand);
				AdapterCommands.UpdateCommand = updateCommand;

				IDbCommand deleteCommand;
				deleteCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
				deleteCommand.CommandText = DeleteCommandName;
				AddDeleteCommandParameters(deleteCommand);
				AdapterCommands.DeleteCommand = deleteCommand;
			}
			else
			{
				// Ensure that connection is open
				this.DbConnection.Open();
				// Commands kept from an earlier call are re-pointed at the current connection and
				// transaction, so a connection or transaction adopted since then is the one
				// actually used.
				AdapterCommands.InsertCommand.Connection = (IDbConnection)this.DbConnection.Connection;
				AdapterCommands.InsertCommand.Transaction = (IDbTransaction)this.DbConnection.Transaction;
				AdapterCommands.UpdateCommand.Connection = (IDbConnection)this.DbConnection.Connection;
				AdapterCommands.UpdateCommand.Transaction = (IDbTransaction)this.DbConnection.Transaction;
				AdapterCommands.DeleteCommand.Connection = (IDbConnection)this.DbConnection.Connection;
				AdapterCommands.DeleteCommand.Transaction = (IDbTransaction)this.DbConnection.Transaction;
			}

			try
			{
				// Example: if the base update reports 0 rows and the adapter applies 2 inserts and
				// 1 delete, the method returns 3.
				return rowsAffected + Adapter.Update(dataSetUpdate);
			}
			finally
			{
				// The finally block closes the connection even when Adapter.Update throws.
				this.DbConnection.Close();
			}
		}

		public override int Fill(DataSet dataSetFill)
		{
			// The result is the base fill's count plus the rows loaded by the select-all
			// procedure, which takes no parameters.
			int c = base.Fill(dataSetFill);

			IDbCommand selectAllCommand;

			selectAllCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
			selectAllCommand.CommandText = SelectAllCommandName;
			return c + this.LoadFromCommand(dataSetFill, selectAllCommand);
		}

		public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			if(queryDefinition == null)
			{
				throw new ArgumentNullException("queryDefinition");
			}

			IDbCommand selectByQueryCommand;

			selectByQueryCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.Text);

			// An empty TableName is replaced with the mapped table name; this changes the caller's
			// Query object, which keeps the new value afterward.
			if(queryDefinition.TableName.Length == 0)
			{
				queryDefinition.TableName = "gp_schemaStoredProceduresParameters_SelectAll";
			}
			// The Query fills in the command itself; the command is created as CommandType.Text,
			// unlike the stored procedure commands used elsewhere in this class.
			queryDefinition.BuildCommand(selectByQueryCommand);

			return this.LoadFromCommand(dataSetFill, selectByQueryCommand);
		}

		#endregion

        #region Select Methods

        /// <summary>
        /// Unlike Fill, this does not call the base class, and it returns only the count from
        /// LoadFromCommand.
        /// </summary>
        public int FillByIDAndParameterName(DataSet dataSetFill, int ID, string ParameterName)
        {
            IDbCommand selectByCommand;

            selectByCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
            selectByCommand.CommandText = SelectByIDAndParameterNameCommandName;
			// These parameters carry the argument values directly instead of being bound to
			// DataSet columns, so they match one ID and ParameterName pair.
			selectByCommand.Parameters.Add(
				DataObjectFactory.CreateCommandParameter(
					"@ID", 
					System.Data.OleDb.OleDbType.Integer,
					ID)
				);
				selectByCommand.Parameters.Add(
				DataObjectFactory.CreateCommandParameter(
					"@ParameterName", 
					System.Data.OleDb.OleDbType.VarWChar,
					255,
					ParameterName)
				);
            
			return this.LoadFromCommand(dataSetFill, selectByCommand);
        }

		#endregion
	}
}

/*
 * Maps the qrySchemaIndexesUniqueColumns table, with its three text columns TableColumnDatatype,
 * ColumnName and Datatype, to stored procedures through the base data access object. The
 * parameterless constructor names the insert, update, delete and select-all procedures and sets
 * the result table mapping. The connection-taking constructor then adopts a given connection and
 * transaction. Reads go through Fill or FillByQuery. Update builds its write commands once from
 * the parameter hooks and later only rebinds them to the current connection and transaction. Rows
 * have no key parameters: update sends only current values, and delete adds nothing beyond what
 * the base class adds.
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
	/// Base class implementation of the qrySchemaIndexesUniqueColumnsDataAdapterBase.
	/// </summary>
	public abstract class qrySchemaIndexesUniqueColumnsDataAdapterBase : DataAccessObject
	{
		/// <summary>
		/// A default constructor that instantiates the object using the connection string of the factory.
		/// </summary>
		protected qrySchemaIndexesUniqueColumnsDataAdapterBase(DatabaseConnection dbconnection) : this()
		{
			// Called after this() has set the procedure names and mapping, so the connection is
			// adopted by an adapter that is already configured.
			this.UseConnectionAndTransaction(dbconnection);
		}

		protected string SelectByCommandName = "gp_qrySchemaIndexesUniqueColumns_SelectBy";

		/// <summary>
		/// A default constructor that instantiates the object using the connection string of the base object.
		/// </summary>
		public qrySchemaIndexesUniqueColumnsDataAdapterBase() : base()
		{
			InsertCommandName = "gp_qrySchemaIndexesUniqueColumns_Insert";
			UpdateCommandName = "gp_qrySchemaIndexesUniqueColumns_Update";
			DeleteCommandName = "gp_qrySchemaIndexesUniqueColumns_Delete";
			SelectAllCommandName = "gp_qrySchemaIndexesUniqueColumns_SelectAll";
			
			// Results arriving under the adapter's default name "Table" are placed in a DataTable
			// named qrySchemaIndexesUniqueColumns, the same name FillByQuery uses as its default.
			Adapter.TableMappings.Add("Table", "qrySchemaIndexesUniqueColumns");
		}

		#region AdapterBase Methods
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			// Uses the shared factory from CommonFactory instead of the base class's own choice.
			return CYVETO.SQLAuditor.RAD.Common.CommonFactory.CreateDataObjectFactory();
		}
		
		protected override void AddInsertCommandParameters(IDbCommand insertCommand)
		{
			base.AddInsertCommandParameters(insertCommand);

			// Each of the three text columns is bound by name to its source column, with VarWChar
			// of size 255.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter(
				"@TableColumnDatatype", 
				"TableColumnDatatype",
				System.Data.OleDb.OleDbType.VarWChar,
				255)
			);
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter(
				"@ColumnName", 
				"ColumnName",
				System.Data.OleDb.OleDbType.VarWChar,
				255)
			);
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter(
				"@Datatype", 
				"Datatype",
				System.Data.OleDb.OleDbType.VarWChar,
				255)
			);
		}

		protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
		{
			base.AddUpdateCommandParameters(updateCommand);

			// No Original-version parameters are added, so the update procedure receives only the
			// row's current values.
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter(
				"@TableColumnDatatype", 
				"TableColumnDatatype",
				System.Data.OleDb.OleDbType.VarWChar,
				255)
			);
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter(
				"@ColumnName", 
				"ColumnName",
				System.Data.OleDb.OleDbType.VarWChar,
				255)
			);
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter(
				"@Datatype", 
				"Datatype",
				System.Data.OleDb.OleDbType.VarWChar,
				255)
			);
		}

		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
		{
			// Adds no parameters of its own; the delete command carries only what the base class
			// supplies.
			base.AddDeleteCommandParameters(deleteCommand);
		}

		public override int Update(DataSet dataSetUpdate)
		{
			// The base update's count is kept and added to the adapter's count in the return
			// below.
			int rowsAffected = base.Update(dataSetUpdate);

			// The three write commands are created together, so a null InsertCommand means none
			// exist yet; they are built once and reused afterwards.
			if (AdapterCommands.InsertCommand == null)
			{
				this.DbConnection.Open();
				IDbCommand insertCommand;

				insertCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
				insertCommand.CommandText = InsertCommandName;
				// FirstReturnedRecord copies the first returned row back into the DataRow after
				// each insert or update.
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
				// Kept commands are rebound to the current connection and transaction, which may
				// have changed since they were built.
				AdapterCommands.InsertCommand.Connection = (IDbConnection)this.DbConnection.Connection;
				AdapterCommands.InsertCommand.Transaction = (IDbTransaction)this.DbConnection.Transaction;
				AdapterCommands.UpdateCommand.Connection = (IDbConnection)this.DbConnection.Connection;
				AdapterCommands.UpdateCommand.Transaction = (IDbTransaction)this.DbConnection.Transaction;
				AdapterCommands.DeleteCommand.Connection = (IDbConnection)this.DbConnection.Connection;
				AdapterCommands.DeleteCommand.Transaction = (IDbTransaction)this.DbConnection.Transaction;
			}

			try
			{
				// Example: 0 from the base update plus 2 applied by the adapter returns 2.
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
			// Returns the base fill's count plus the rows loaded by the select-all procedure.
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

			// An empty TableName is set to the mapped name, and the caller's Query object keeps
			// this change.
			if(queryDefinition.TableName.Length == 0)
			{
				queryDefinition.TableName = "qrySchemaIndexesUniqueColumns";
			}
			// The Query fills in the command, which is created as text rather than as a stored
			// procedure call.
			queryDefinition.BuildCommand(selectByQueryCommand);

			return this.LoadFromCommand(dataSetFill, selectByQueryCommand);
		}

		#endregion
	}
}

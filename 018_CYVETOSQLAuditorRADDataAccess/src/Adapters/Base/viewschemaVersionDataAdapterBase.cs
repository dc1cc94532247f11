/*
 * Maps the viewschemaVersion table, keyed by id and schema_ver, onto stored procedures through an
 * ADO.NET adapter. The constructor sets the procedure names and the result-table mapping. The
 * Add*CommandParameters overrides bind the two integer columns to each write procedure, and the
 * update also sends the key values the row had when it was loaded. Update builds and caches the
 * insert, update and delete commands on first use and rebinds them to the current connection and
 * transaction on later calls. Fill, FillByQuery and FillByidAndschema_ver each build one select
 * command and load it through LoadFromCommand.
 */
using System;
using System.Data;
using CUSTOM_AF = RAD.AppFramework;
using CUSTOM_AFD = RAD.AppFramework.Data;
using CUSTOM_AFQO = RAD.AppFramework.QueryObjects;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
	public abstract class viewschemaVersionDataAdapterBase : CUSTOM_AFD.DataAccessObject
	{

		/// <summary>
		/// this() runs first and sets the names and mapping; only then is the supplied connection
		/// taken over.
		/// </summary>
		protected viewschemaVersionDataAdapterBase(CUSTOM_AFD.DatabaseConnection dbconnection) : this()
		{
			UseConnectionAndTransaction(dbconnection);
		}

		/// <summary>
		/// FillByidAndschema_ver reads this field each time it runs, so a subclass that assigns
		/// another name changes which procedure that method calls.
		/// </summary>
		protected string SelectByidAndschema_verCommandName = "gp_viewschemaVersion_SelectByidAndschema_ver";

		public viewschemaVersionDataAdapterBase()
			: base()
		{
			InsertCommandName = "gp_viewschemaVersion_Insert";
			UpdateCommandName = "gp_viewschemaVersion_Update";
			DeleteCommandName = "gp_viewschemaVersion_Delete";
			SelectAllCommandName = "gp_viewschemaVersion_SelectAll";

			// Rows from the unnamed first result set, which ADO.NET calls "Table", land in the
			// DataTable named viewschemaVersion.
			Adapter.TableMappings.Add("Table", "viewschemaVersion");
		}

		/// <summary>
		 /// Using the factory from CYVETO.SQLAuditor.RAD.Common to create a Database Layer Factory
		/// </summary>
		protected override CUSTOM_AFD.DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return global::CYVETO.SQLAuditor.RAD.Common.CommonFactory.CreateDataObjectFactory();
		}

		#region -- AddInsertCommandParameters, AddUpdateCommandParameters, AddDeleteCommandParameters --

		protected override void AddInsertCommandParameters(System.Data.IDbCommand insertCommand)
		{
			base.AddInsertCommandParameters(insertCommand);

			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter(
							"@id", //parameterName
							"id", //columnName
							System.Data.OleDb.OleDbType.Integer)); //parameterType
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter(
							"@schema_ver", //parameterName
							"schema_ver", //columnName
							System.Data.OleDb.OleDbType.Integer)); //parameterType
		}

		protected override void AddUpdateCommandParameters(System.Data.IDbCommand updateCommand)
		{
			base.AddUpdateCommandParameters(updateCommand);

			// Each key column is sent twice, original value first: the Original version locates
			// the stored row and the plain parameter carries the new value. For a row loaded with
			// id 4 and schema_ver 2 and then edited to id 5, the procedure gets @idOriginal 4, @id
			// 5, @schema_verOriginal 2 and @schema_ver 2.
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter(
							"@idOriginal", //parameterName
							"id", //columnName
							System.Data.OleDb.OleDbType.Integer, //parameterType
							DataRowVersion.Original)); //sourceVersion
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter(
							"@id", //parameterName
							"id", //columnName
							System.Data.OleDb.OleDbType.Integer)); //parameterType
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter(
							"@schema_verOriginal", //parameterName
							"schema_ver", //columnName
							System.Data.OleDb.OleDbType.Integer, //parameterType
							DataRowVersion.Original)); //sourceVersion
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter(
							"@schema_ver", //parameterName
							"schema_ver", //columnName
							System.Data.OleDb.OleDbType.Integer)); //parameterType
		}

		/// <summary>
		/// Delete takes both key columns, the pair that identifies a viewschemaVersion row.
		/// </summary>
		protected override void AddDeleteCommandParameters(System.Data.IDbCommand deleteCommand)
		{
			base.AddDeleteCommandParameters(deleteCommand);

			deleteCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter(
							"@id", //parameterName
							"id", //columnName
							System.Data.OleDb.OleDbType.Integer)); //parameterType
			deleteCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter(
							"@schema_ver", //parameterName
							"schema_ver", //columnName
							System.Data.OleDb.OleDbType.Integer)); //parameterType
		}

		#endregion

		#region -- Update (INSERT, UPDATE, DELETE) --

		public override int Update(System.Data.DataSet dataSetUpdate)
		{
			int result = base.Update(dataSetUpdate);

			// The three commands are created together only in this branch, so testing the insert
			// command stands for all of them.
			if (this.AdapterCommands.InsertCommand == null)
			{
				DbConnection.Open();

				System.Data.IDbCommand insertCommand = DataObjectFactory.CreateCommand(DbConnection, System.Data.CommandType.StoredProcedure);
				insertCommand.CommandText = InsertCommandName;
				// The first record returned by the insert or update procedure is written back into
				// the saved row.
				insertCommand.UpdatedRowSource = System.Data.UpdateRowSource.FirstReturnedRecord;
				AddInsertCommandParameters(insertCommand);
				this.AdapterCommands.InsertCommand = insertCommand;

				//-----------------------

				System.Data.IDbCommand updateCommand = DataObjectFactory.CreateCommand(DbConnection, System.Data.CommandType.StoredProcedure);
				updateCommand.CommandText = UpdateCommandName;
				updateCommand.UpdatedRowSource = System.Data.UpdateRowSource.FirstReturnedRecord;
				AddUpdateCommandParameters(updateCommand);
				this.AdapterCommands.UpdateCommand = updateCommand;

				//-----------------------

				System.Data.IDbCommand deleteCommand = DataObjectFactory.CreateCommand(DbConnection, System.Data.CommandType.StoredProcedure);
				deleteCommand.CommandText = DeleteCommandName;
				AddDeleteCommandParameters(deleteCommand);
				this.AdapterCommands.DeleteCommand = deleteCommand;

			}
			else
			{
				// Rebinding on every call keeps the cached commands on the connection and
				// transaction that DbConnection currently holds.
				DbConnection.Open();

				this.AdapterCommands.InsertCommand.Connection = DbConnection.Connection;
				this.AdapterCommands.InsertCommand.Transaction = DbConnection.Transaction;

				this.AdapterCommands.UpdateCommand.Connection = DbConnection.Connection;
				this.AdapterCommands.UpdateCommand.Transaction = DbConnection.Transaction;

				this.AdapterCommands.DeleteCommand.Connection = DbConnection.Connection;
				this.AdapterCommands.DeleteCommand.Transaction = DbConnection.Transaction;
			}
			try
			{
				// The adapter's count of saved rows is added to the base result. The finally
				// closes the connection even when the adapter throws on a row.
				return result + Adapter.Update(dataSetUpdate);
			}
			finally
			{
				DbConnection.Close();
			}
		}

		#endregion
		
		#region -- Fill , FillByQuery --

		/// <summary>
		/// Fills a dataset.
		// Uses the stored procedure specified in the SelectAllCommandName property to populate the table.
		/// </summary>
		/// <returns>An integer indicating the number of rows affected by the command.</returns>
		public override int Fill(System.Data.DataSet dataSetFill)
		{
			// The result is the base fill's count plus the rows loaded by the select-all
			// procedure.
			int result = base.Fill(dataSetFill);
		System.Data.IDbCommand selectAllCommand = DataObjectFactory.CreateCommand(DbConnection, System.Data.CommandType.StoredProcedure);
			selectAllCommand.CommandText = SelectAllCommandName;

			return result + LoadFromCommand(dataSetFill, selectAllCommand);
		}

		/// <summary>
		/// Executes a command that returns a set of Entity Objects
		/// </summary>
		public override int FillByQuery(System.Data.DataSet dataSetFill, CUSTOM_AFQO.Query queryDefinition)
		{
			if (queryDefinition == null )
				 throw new ArgumentNullException("queryDefinition");

			IDbCommand selectByQueryCommand  = DataObjectFactory.CreateCommand(DbConnection , CommandType.Text);

			// The default name is written into the caller's query object and stays there after the
			// call.
			if ( queryDefinition.TableName.Length == 0 )
				queryDefinition.TableName = "viewschemaVersion";

			queryDefinition.BuildCommand(selectByQueryCommand);

			return LoadFromCommand(dataSetFill , selectByQueryCommand);
		}

		/// <summary>
		/// Fills a dataset with a specific viewschemaVersion.
		// Uses the stored procedure specified in the SelectByidAndschema_verCommandName property to populate the table.
		/// </summary>
		/// <param name="id"> The primary key value.</param>
		/// <param name="schema_ver"> The primary key value.</param>
		/// <returns>An integer indicating the number of rows affected by the command.</returns>
		public int FillByidAndschema_ver(System.Data.DataSet dataSetFill, int id, int schema_ver)
		{
		// Builds a call to the key lookup procedure. The id and schema_ver values come from the
		// arguments rather than from DataRow columns.
		System.Data.IDbCommand selectByidAndschema_verCommand = DataObjectFactory.CreateCommand(DbConnection, System.Data.CommandType.StoredProcedure);
			selectByidAndschema_verCommand.CommandText = SelectByidAndschema_verCommandName;
			selectByidAndschema_verCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@id", System.Data.OleDb.OleDbType.Integer, id));
			selectByidAndschema_verCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@schema_ver", System.Data.OleDb.OleDbType.Integer, schema_ver));

			return LoadFromCommand(dataSetFill, selectByidAndschema_verCommand);
		}
		#endregion

	}
}

/*
 * Maps the viewschemaViews table, keyed by Owner and Name, onto stored procedures through an
 * ADO.NET adapter. The Add*CommandParameters overrides build column-to-parameter bindings. Update
 * attaches them to commands it creates on its first call and reuses later, rebinding those
 * commands to the current connection and transaction each time. Reads go through three paths, all
 * loading the DataSet through LoadFromCommand: Fill with the select-all procedure, FillByQuery
 * with a text command from a query object, and FillByOwnerAndName with the key pair. Besides the
 * key, rows carry CreateDate, SQLScript, Verified and ViewProblem columns.
 */
using System;
using System.Data;
using CUSTOM_AF = RAD.AppFramework;
using CUSTOM_AFD = RAD.AppFramework.Data;
using CUSTOM_AFQO = RAD.AppFramework.QueryObjects;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
	public abstract class viewschemaViewsDataAdapterBase : CUSTOM_AFD.DataAccessObject
	{

		/// <summary>
		/// this() runs first, so the command names and the table mapping exist before the passed
		/// connection is used.
		/// </summary>
		protected viewschemaViewsDataAdapterBase(CUSTOM_AFD.DatabaseConnection dbconnection) : this()
		{
			UseConnectionAndTransaction(dbconnection);
		}

		/// <summary>
		/// FillByOwnerAndName reads this field on every call, so assigning it in a subclass
		/// redirects that lookup.
		/// </summary>
		protected string SelectByOwnerAndNameCommandName = "gp_viewschemaViews_SelectByOwnerAndName";

		public viewschemaViewsDataAdapterBase()
			: base()
		{
			InsertCommandName = "gp_viewschemaViews_Insert";
			UpdateCommandName = "gp_viewschemaViews_Update";
			DeleteCommandName = "gp_viewschemaViews_Delete";
			SelectAllCommandName = "gp_viewschemaViews_SelectAll";

			// Maps the default "Table" result set name to the viewschemaViews DataTable.
			Adapter.TableMappings.Add("Table", "viewschemaViews");
		}

		/// <summary>
		 /// Using the factory from CYVETO.SQLAuditor.RAD.Common to create a Database Layer Factory
		/// </summary>
		protected override CUSTOM_AFD.DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return global::CYVETO.SQLAuditor.RAD.Common.CommonFactory.CreateDataObjectFactory();
		}

		#region -- AddInsertCommandParameters, AddUpdateCommandParameters, AddDeleteCommandParameters --

		/// <summary>
		/// Inserts bind all six columns by current value. CreateDate uses DBTimeStamp and Verified
		/// uses Boolean. SQLScript is the only text column given no size here, while Owner, Name
		/// and ViewProblem are declared at 255.
		/// </summary>
		protected override void AddInsertCommandParameters(System.Data.IDbCommand insertCommand)
		{
			base.AddInsertCommandParameters(insertCommand);

			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter(
							"@Owner", //parameterName
							"Owner", //columnName
							System.Data.OleDb.OleDbType.VarWChar, //parameterType
							255)); //size
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter(
							"@Name", //parameterName
							"Name", //columnName
							System.Data.OleDb.OleDbType.VarWChar, //parameterType
							255)); //size
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter(
							"@CreateDate", //parameterName
							"CreateDate", //columnName
							System.Data.OleDb.OleDbType.DBTimeStamp)); //parameterType
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter(
							"@SQLScript", //parameterName
							"SQLScript", //columnName
							System.Data.OleDb.OleDbType.VarWChar)); //parameterType
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter(
							"@Verified", //parameterName
							"Verified", //columnName
							System.Data.OleDb.OleDbType.Boolean)); //parameterType
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter(
							"@ViewProblem", //parameterName
							"ViewProblem", //columnName
							System.Data.OleDb.OleDbType.VarWChar, //parameterType
							255)); //size
		}

		protected override void AddUpdateCommandParameters(System.Data.IDbCommand updateCommand)
		{
			base.AddUpdateCommandParameters(updateCommand);

			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter(
							"@OwnerOriginal", //parameterName
							"Owner", //columnName
							System.Data.OleDb.OleDbType.VarWChar, //parameterType
							255, //size
							DataRowVersion.Original)); //sourceVersion
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter(
							"@Owner", //parameterName
							"Owner", //columnName
							System.Data.OleDb.OleDbType.VarWChar, //parameterType
							255)); //size
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter(
							"@NameOriginal", //parameterName
							"Name", //columnName
							System.Data.OleDb.OleDbType.VarWChar, //parameterType
							255, //size
							DataRowVersion.Original)); //sourceVersion
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter(
							"@Name", //parameterName
							"Name", //columnName
							System.Data.OleDb.OleDbType.VarWChar, //parameterType
							255)); //size
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter(
							"@CreateDate", //parameterName
							"CreateDate", //columnName
							System.Data.OleDb.OleDbType.DBTimeStamp)); //parameterType
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter(
							"@SQLScript", //parameterName
							"SQLScript", //columnName
							System.Data.OleDb.OleDbType.VarWChar)); //parameterType
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter(
							"@Verified", //parameterName
							"Verified", //columnName
							System.Data.OleDb.OleDbType.Boolean)); //parameterType
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter(
							"@ViewProblem", //parameterName
							"ViewProblem", //columnName
							System.Data.OleDb.OleDbType.VarWChar, //parameterType
							255)); //size
		}

		/// <summary>
		/// Delete takes the two key columns, Owner and Name.
		/// </summary>
		protected override void AddDeleteCommandParameters(System.Data.IDbCommand deleteCommand)
		{
			base.AddDeleteCommandParameters(deleteCommand);

			deleteCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter(
							"@Owner", //parameterName
							"Owner", //columnName
							System.Data.OleDb.OleDbType.VarWChar, //parameterType
							255)); //size
			deleteCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter(
							"@Name", //parameterName
							"Name", //columnName
							System.Data.OleDb.OleDbType.VarWChar, //parameterType
							255)); //size
		}

		#endregion

		#region -- Update (INSERT, UPDATE, DELETE) --

		public override int Update(System.Data.DataSet dataSetUpdate)
		{
			int result = base.Update(dataSetUpdate);

			// Only this branch assigns the three commands, and it assigns all three, so a non-null
			// insert command means the cached set is complete.
			if (this.AdapterCommands.InsertCommand == null)
			{
				DbConnection.Open();

				System.Data.IDbCommand insertCommand = DataObjectFactory.CreateCommand(DbConnection, System.Data.CommandType.StoredProcedure);
				insertCommand.CommandText = InsertCommandName;
				// FirstReturnedRecord copies the first row returned by the procedure back into the
				// DataRow being saved.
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
				// Opens the connection again on later calls and points all three cached commands
				// at the current connection and transaction, which may differ from the ones in
				// place when the commands were built.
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
				// Returns base.Update's count plus the adapter's count of saved rows; if the base
				// returns 0 and two rows are saved, the result is 2. The finally closes the
				// connection whether or not the adapter throws.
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
			// The result is base.Fill's count plus the rows loaded by the select-all procedure.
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
			// A null query throws ArgumentNullException before any command is built.
			if (queryDefinition == null )
				 throw new ArgumentNullException("queryDefinition");

			IDbCommand selectByQueryCommand  = DataObjectFactory.CreateCommand(DbConnection , CommandType.Text);

			// An empty TableName becomes viewschemaViews, and that name is written back onto the
			// caller's query object.
			if ( queryDefinition.TableName.Length == 0 )
				queryDefinition.TableName = "viewschemaViews";

			// The query object builds its text into a CommandType.Text command; the count returned
			// comes only from this load, with no base call added.
			queryDefinition.BuildCommand(selectByQueryCommand);

			return LoadFromCommand(dataSetFill , selectByQueryCommand);
		}

		/// <summary>
		/// Fills a dataset with a specific viewschemaViews.
		// Uses the stored procedure specified in the SelectByOwnerAndNameCommandName property to populate the table.
		/// </summary>
		/// <param name="Owner"> The primary key value.</param>
		/// <param name="Name"> The primary key value.</param>
		/// <returns>An integer indicating the number of rows affected by the command.</returns>
		public int FillByOwnerAndName(System.Data.DataSet dataSetFill, string Owner, string Name)
		{
		// Owner and Name go in as VarWChar parameters of 255 taken from the arguments, the same
		// types and sizes the write commands declare for the key.
		System.Data.IDbCommand selectByOwnerAndNameCommand = DataObjectFactory.CreateCommand(DbConnection, System.Data.CommandType.StoredProcedure);
			selectByOwnerAndNameCommand.CommandText = SelectByOwnerAndNameCommandName;
			selectByOwnerAndNameCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Owner", System.Data.OleDb.OleDbType.VarWChar, 255, Owner));
			selectByOwnerAndNameCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Name", System.Data.OleDb.OleDbType.VarWChar, 255, Name));

			return LoadFromCommand(dataSetFill, selectByOwnerAndNameCommand);
		}
		#endregion

	}
}

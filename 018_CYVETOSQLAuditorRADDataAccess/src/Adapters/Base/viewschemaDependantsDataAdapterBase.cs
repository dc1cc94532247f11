/*
 * Maps the viewschemaDependants table onto stored procedures for reading and writing through an
 * ADO.NET adapter. The constructor names the insert, update, delete and select-all procedures and
 * maps the adapter's default result table onto viewschemaDependants. The Add*CommandParameters
 * overrides bind procedure parameters to DataRow columns. Update builds the write commands on its
 * first call and caches them in AdapterCommands; on later calls it only rebinds them to the
 * current connection and transaction before the adapter pushes the DataSet's changes. Fill runs
 * the select-all procedure and FillByQuery runs a text command built by a query object, each
 * loading the DataSet through LoadFromCommand.
 */
using System;
using System.Data;
using CUSTOM_AF = RAD.AppFramework;
using CUSTOM_AFD = RAD.AppFramework.Data;
using CUSTOM_AFQO = RAD.AppFramework.QueryObjects;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
	public abstract class viewschemaDependantsDataAdapterBase : CUSTOM_AFD.DataAccessObject
	{

		/// <summary>
		/// Chains to the parameterless constructor first, so the procedure names and table mapping
		/// are in place before the given connection and its transaction are adopted.
		/// </summary>
		protected viewschemaDependantsDataAdapterBase(CUSTOM_AFD.DatabaseConnection dbconnection) : this()
		{
			UseConnectionAndTransaction(dbconnection);
		}

		protected string SelectByCommandName = "gp_viewschemaDependants_SelectBy";

		public viewschemaDependantsDataAdapterBase()
			: base()
		{
			InsertCommandName = "gp_viewschemaDependants_Insert";
			UpdateCommandName = "gp_viewschemaDependants_Update";
			DeleteCommandName = "gp_viewschemaDependants_Delete";
			SelectAllCommandName = "gp_viewschemaDependants_SelectAll";

			// ADO.NET names an unnamed first result set "Table"; this mapping sends those rows
			// into the DataTable called viewschemaDependants, so Fill and Update both work against
			// that table in the DataSet.
			Adapter.TableMappings.Add("Table", "viewschemaDependants");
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
		/// Binds all eight columns by column name, so the adapter copies each new row's current
		/// values into them. Text columns are VarWChar of 255, Sequence and ObjectType are Integer,
		/// and ParentDep is Boolean. The base call runs first, so any parameters it adds come
		/// before these in the collection.
		/// </summary>
		protected override void AddInsertCommandParameters(System.Data.IDbCommand insertCommand)
		{
			base.AddInsertCommandParameters(insertCommand);

			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter(
							"@DepFor", //parameterName
							"DepFor", //columnName
							System.Data.OleDb.OleDbType.VarWChar, //parameterType
							255)); //size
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
							"@Sequence", //parameterName
							"Sequence", //columnName
							System.Data.OleDb.OleDbType.Integer)); //parameterType
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter(
							"@ParentDep", //parameterName
							"ParentDep", //columnName
							System.Data.OleDb.OleDbType.Boolean)); //parameterType
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter(
							"@ObjectName", //parameterName
							"ObjectName", //columnName
							System.Data.OleDb.OleDbType.VarWChar, //parameterType
							255)); //size
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter(
							"@ObjectOwner", //parameterName
							"ObjectOwner", //columnName
							System.Data.OleDb.OleDbType.VarWChar, //parameterType
							255)); //size
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter(
							"@ObjectType", //parameterName
							"ObjectType", //columnName
							System.Data.OleDb.OleDbType.Integer)); //parameterType
		}

		/// <summary>
		/// Binds the same eight columns as the insert, each to the row's current value only; no
		/// original-version parameters are added, so the update procedure receives just the edited
		/// values.
		/// </summary>
		protected override void AddUpdateCommandParameters(System.Data.IDbCommand updateCommand)
		{
			base.AddUpdateCommandParameters(updateCommand);

			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter(
							"@DepFor", //parameterName
							"DepFor", //columnName
							System.Data.OleDb.OleDbType.VarWChar, //parameterType
							255)); //size
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter(
							"@Owner", //parameterName
							"Owner", //columnName
							System.Data.OleDb.OleDbType.VarWChar, //parameterType
							255)); //size
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter(
							"@Name", //parameterName
							"Name", //columnName
							System.Data.OleDb.OleDbType.VarWChar, //parameterType
							255)); //size
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter(
							"@Sequence", //parameterName
							"Sequence", //columnName
							System.Data.OleDb.OleDbType.Integer)); //parameterType
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter(
							"@ParentDep", //parameterName
							"ParentDep", //columnName
							System.Data.OleDb.OleDbType.Boolean)); //parameterType
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter(
							"@ObjectName", //parameterName
							"ObjectName", //columnName
							System.Data.OleDb.OleDbType.VarWChar, //parameterType
							255)); //size
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter(
							"@ObjectOwner", //parameterName
							"ObjectOwner", //columnName
							System.Data.OleDb.OleDbType.VarWChar, //parameterType
							255)); //size
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter(
							"@ObjectType", //parameterName
							"ObjectType", //columnName
							System.Data.OleDb.OleDbType.Integer)); //parameterType
		}
		protected override void AddDeleteCommandParameters(System.Data.IDbCommand deleteCommand)
		{
			base.AddDeleteCommandParameters(deleteCommand);
		}

		#endregion

		#region -- Update (INSERT, UPDATE, DELETE) --

		/// <summary>
		/// Returns the base count plus the adapter's count of saved rows. For example, if
		/// base.Update returns 0 and the adapter saves two added rows and one modified row, the
		/// result is 3.
		/// </summary>
		public override int Update(System.Data.DataSet dataSetUpdate)
		{
			int result = base.Update(dataSetUpdate);

			// Within this class the three write commands are only assigned together, in this
			// branch, so a null insert command means none have been built yet and the whole set is
			// created once.
			if (this.AdapterCommands.InsertCommand == null)
			{
				// The connection is opened before the commands are created, and it is closed only
				// in the finally around the adapter's update below.
				DbConnection.Open();

				System.Data.IDbCommand insertCommand = DataObjectFactory.CreateCommand(DbConnection, System.Data.CommandType.StoredProcedure);
				insertCommand.CommandText = InsertCommandName;
				// FirstReturnedRecord makes the adapter copy the first row the procedure returns
				// back into the DataRow, so values the server fills in show up in the DataSet.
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
				// Cached commands keep whatever connection and transaction they were given
				// earlier. Each call therefore rebinds all three to the ones DbConnection holds
				// now, so they follow a transaction adopted after the first Update.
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
			// Adds the base fill's count to the rows loaded by the select-all procedure, which is
			// called with no parameters.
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
			// A null query throws ArgumentNullException before any command is created.
			if (queryDefinition == null )
				 throw new ArgumentNullException("queryDefinition");

			IDbCommand selectByQueryCommand  = DataObjectFactory.CreateCommand(DbConnection , CommandType.Text);

			// An empty table name is replaced with viewschemaDependants on the caller's own query
			// object, so that name stays set on the object after this call returns.
			if ( queryDefinition.TableName.Length == 0 )
				queryDefinition.TableName = "viewschemaDependants";

			// The query object writes its text into the command. Unlike Fill, no base count is
			// added here, so the result is only what LoadFromCommand returns.
			queryDefinition.BuildCommand(selectByQueryCommand);

			return LoadFromCommand(dataSetFill , selectByQueryCommand);
		}
		#endregion

	}
}

/*
 * Connects the gp_schemaViews_SelectAll DataTable, holding view rows with CreateDate, SQLScript,
 * Verified and ViewProblem, to its stored procedures. InitClass sets the procedure names and table
 * mapping, the parameter overrides bind columns for insert, update and delete, and Update creates
 * those commands once and re-targets them on later calls. Fill, FillByQuery and FillByOwnerAndName
 * build a select command and hand it to LoadFromCommand. Owner and Name serve as the key for
 * locating rows to update or delete.
 */
using System;
using System.Data;
using System.Data.OleDb;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
	/// <summary>
	/// gp_schemaViews_SelectAllDataAdapter derives from this class and adds only constructors and a
	/// static Instance.
	/// </summary>
	public abstract class gp_schemaViews_SelectAllDataAdapterBase : global::RAD.AppFramework.Data.DataAccessObject
	{
		#region Constructor

		/// <summary>
		/// this() runs InitClass first, so the command names and mapping exist before
		/// UseConnectionAndTransaction binds the connection.
		/// </summary>
		protected gp_schemaViews_SelectAllDataAdapterBase(global::RAD.AppFramework.Data.DatabaseConnection dbconnection) : this()
		{
			this.UseConnectionAndTransaction(dbconnection);
		}

		/// <summary>
		/// "Table" is the adapter's default source table name. Mapping it here means Fill and
		/// Update both work on the gp_schemaViews_SelectAll DataTable.
		/// </summary>
		private void InitClass()
		{
			this.InsertCommandName = "gp_gp_schemaViews_SelectAll_Insert";
			this.UpdateCommandName = "gp_gp_schemaViews_SelectAll_Update";
			this.DeleteCommandName = "gp_gp_schemaViews_SelectAll_Delete";
			this.SelectAllCommandName = "gp_gp_schemaViews_SelectAll_SelectAll";
			base.Adapter.TableMappings.Add("Table", "gp_schemaViews_SelectAll");
		}

		#endregion

		#region Command Stuff

		/// <summary>
		/// Can be reassigned by a derived adapter to change the procedure that FillByOwnerAndName
		/// calls.
		/// </summary>
		protected string SelectByOwnerAndNameCommandName = "gp_gp_schemaViews_SelectAll_SelectByOwnerAndName";
		
		public gp_schemaViews_SelectAllDataAdapterBase()
		{
			InitClass();
		}

		protected override global::RAD.AppFramework.Data.DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return Common.CommonFactory.CreateDataObjectFactory();
		}
		#endregion 

		#region AddParamsOverloads

		/// <summary>
		/// The parameter order follows the base class's parameters and then these Add calls.
		/// CreateDate is bound as DBTimeStamp and Verified as Boolean. SQLScript has no size set,
		/// while Owner, Name and ViewProblem are sized at 255.
		/// </summary>
		protected override void AddInsertCommandParameters(System.Data.IDbCommand insertCommand)
		{
			//Call Base
			base.AddInsertCommandParameters(insertCommand);

			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Owner", "Owner", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@CreateDate", "CreateDate", OleDbType.DBTimeStamp));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@SQLScript", "SQLScript", OleDbType.VarWChar));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Verified", "Verified", OleDbType.Boolean));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ViewProblem", "ViewProblem", OleDbType.VarWChar, 255));
		}

		protected override void AddUpdateCommandParameters(System.Data.IDbCommand updateCommand)
		{
			//Call Base
			base.AddUpdateCommandParameters(updateCommand);

			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@OwnerOriginal", "Owner", OleDbType.VarWChar, 255, DataRowVersion.Original));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Owner", "Owner", OleDbType.VarWChar,255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@NameOriginal", "Name", OleDbType.VarWChar, 255, DataRowVersion.Original));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar,255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@CreateDate", "CreateDate", OleDbType.DBTimeStamp));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@SQLScript", "SQLScript", OleDbType.VarWChar));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Verified", "Verified", OleDbType.Boolean));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ViewProblem", "ViewProblem", OleDbType.VarWChar,255));
		}

		/// <summary>
		/// Only the key columns are passed, so the delete procedure matches on Owner and Name.
		/// </summary>
		protected override void AddDeleteCommandParameters(System.Data.IDbCommand deleteCommand)
		{
			//Call Base
			base.AddDeleteCommandParameters(deleteCommand);

			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Owner", "Owner", OleDbType.VarWChar,255));
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar,255));
		}

		#endregion

		#region Overridden Methods

		/// <summary>
		/// The first call builds and caches the insert, update and delete commands. Later calls
		/// reattach those commands to the current connection and transaction. The result adds the
		/// base count to the adapter's count.
		/// </summary>
		public override int Update(DataSet dataSetUpdate)
		{
			int recordsaffected = base.Update(dataSetUpdate);

			// All three commands are assigned together, so a null InsertCommand means none exist
			// yet.
			if (AdapterCommands.InsertCommand == null)
			{
				//Set Update Commands
				DbConnection.Open();

				IDbCommand insertCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				insertCommand.CommandText = InsertCommandName;
				// The first row returned by the procedure is written back into the DataRow, so
				// database-set values show up in the DataSet.
				insertCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddInsertCommandParameters(insertCommand);
				AdapterCommands.InsertCommand = insertCommand;

				IDbCommand updateCommand =  DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				updateCommand.CommandText = UpdateCommandName;
				updateCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddUpdateCommandParameters(updateCommand);
				AdapterCommands.UpdateCommand = updateCommand;

				IDbCommand deleteCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				deleteCommand.CommandText = DeleteCommandName;
				AddDeleteCommandParameters(deleteCommand);
				AdapterCommands.DeleteCommand = deleteCommand;
			}
			else
			{
				DbConnection.Open();
				AdapterCommands.InsertCommand.Connection = DbConnection.Connection;
				AdapterCommands.InsertCommand.Transaction = DbConnection.Transaction;
				AdapterCommands.UpdateCommand.Connection = DbConnection.Connection;
				AdapterCommands.UpdateCommand.Transaction = DbConnection.Transaction;
				AdapterCommands.DeleteCommand.Connection = DbConnection.Connection;
				AdapterCommands.DeleteCommand.Transaction = DbConnection.Transaction;
			}

			// The connection is closed in finally even if Adapter.Update throws.
			try
			{
				return recordsaffected + Adapter.Update(dataSetUpdate);
			}
			finally
			{
				DbConnection.Close();
			}
			
		}

		/// <summary>
		/// A new stored-procedure command is built each time. The result is the base count plus
		/// LoadFromCommand's count.
		/// </summary>
		public override int Fill(DataSet dataSetFill)
		{
			int recordsaffected = base.Fill(dataSetFill);

			System.Data.IDbCommand selectCommand;
			selectCommand = DataObjectFactory.CreateCommand(DbConnection, System.Data.CommandType.StoredProcedure);
			selectCommand.CommandText = SelectAllCommandName;

			return recordsaffected + LoadFromCommand(dataSetFill,selectCommand);
		}

		/// <summary>
		/// Throws ArgumentNullException when queryDefinition is null. An empty TableName is set to
		/// this adapter's table name on the caller's object before BuildCommand writes the SQL
		/// text.
		/// </summary>
		public override int FillByQuery(DataSet dataSetFill, global::RAD.AppFramework.QueryObjects.Query queryDefinition)
		{
			IDbCommand selectCommand;

			if (queryDefinition == null) throw new ArgumentNullException("queryDefinition");
			
			selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.Text);
			if (queryDefinition.TableName.Length == 0)
				queryDefinition.TableName = "gp_schemaViews_SelectAll";
			queryDefinition.BuildCommand(selectCommand);
			return LoadFromCommand(dataSetFill,selectCommand);
		}
		#endregion

		#region Database Specific Methods

		/// <summary>
		/// Passes Owner and Name as fixed values (max 255) to the select procedure, rather than
		/// binding them to columns.
		/// </summary>
		public int FillByOwnerAndName(DataSet dataSetFill, System.String Owner, System.String Name)
		{
			IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			selectCommand.CommandText = SelectByOwnerAndNameCommandName;
			selectCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Owner",OleDbType.VarWChar,255,Owner));
			selectCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name",OleDbType.VarWChar,255,Name));
			return LoadFromCommand(dataSetFill,selectCommand);
		}

		#endregion
	}
}

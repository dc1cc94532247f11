/*
 * Maps the gp_schemaUserDataTypes_SelectAll DataTable onto stored procedures for reading and
 * writing user data type rows. InitClass names the insert, update, delete and select-all
 * procedures, and the AddXCommandParameters overrides bind row columns to procedure parameters.
 * Update builds the three write commands on its first call and reuses them afterwards. Rows are
 * read through Fill (select-all procedure), FillByQuery (a text command built by a Query object)
 * or FillByOwnerAndName (a procedure filtered by Owner and Name), and each passes its command to
 * LoadFromCommand. Owner and Name act as the row key: the update command also carries their
 * original values, and the delete command passes only them.
 */
using System;
using System.Data;
using System.Data.OleDb;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
	/// <summary>
	/// gp_schemaUserDataTypes_SelectAllDataAdapter derives from this class and adds only
	/// constructors and a static Instance.
	/// </summary>
	public abstract class gp_schemaUserDataTypes_SelectAllDataAdapterBase : global::RAD.AppFramework.Data.DataAccessObject
	{
		#region Constructor

		/// <summary>
		/// Chains to the parameterless constructor, so InitClass has already set the command names
		/// and table mapping before the given connection and transaction are attached.
		/// </summary>
		protected gp_schemaUserDataTypes_SelectAllDataAdapterBase(global::RAD.AppFramework.Data.DatabaseConnection dbconnection) : this()
		{
			this.UseConnectionAndTransaction(dbconnection);
		}

		/// <summary>
		/// Mapping the adapter's default source name "Table" to gp_schemaUserDataTypes_SelectAll
		/// sends loaded rows to the DataTable of that name. It is also the table from which
		/// Adapter.Update reads changes.
		/// </summary>
		private void InitClass()
		{
			this.InsertCommandName = "gp_gp_schemaUserDataTypes_SelectAll_Insert";
			this.UpdateCommandName = "gp_gp_schemaUserDataTypes_SelectAll_Update";
			this.DeleteCommandName = "gp_gp_schemaUserDataTypes_SelectAll_Delete";
			this.SelectAllCommandName = "gp_gp_schemaUserDataTypes_SelectAll_SelectAll";
			base.Adapter.TableMappings.Add("Table", "gp_schemaUserDataTypes_SelectAll");
		}

		#endregion

		#region Command Stuff

		/// <summary>
		/// Protected and not readonly, so a derived adapter can point FillByOwnerAndName at another
		/// procedure.
		/// </summary>
		protected string SelectByOwnerAndNameCommandName = "gp_gp_schemaUserDataTypes_SelectAll_SelectByOwnerAndName";
		
		public gp_schemaUserDataTypes_SelectAllDataAdapterBase()
		{
			InitClass();
		}

		/// <summary>
		/// Supplies the factory from Common.CommonFactory in place of the base class's own.
		/// </summary>
		protected override global::RAD.AppFramework.Data.DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return Common.CommonFactory.CreateDataObjectFactory();
		}
		#endregion 

		#region AddParamsOverloads

		/// <summary>
		/// Base parameters are added first, and each Add call here sets the next position. The
		/// parameter list must therefore follow the insert procedure's argument order. Every
		/// parameter reads the DataRow column of the same name. Every text column is sized at 255
		/// except SQLScript, which is created without a size.
		/// </summary>
		protected override void AddInsertCommandParameters(System.Data.IDbCommand insertCommand)
		{
			//Call Base
			base.AddInsertCommandParameters(insertCommand);

			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Owner", "Owner", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@AllowNulls", "AllowNulls", OleDbType.Boolean));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@AllowIdentity", "AllowIdentity", OleDbType.Boolean));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@BaseType", "BaseType", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Length", "Length", OleDbType.Integer));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@NumericPrecision", "NumericPrecision", OleDbType.Integer));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@NumericScale", "NumericScale", OleDbType.Integer));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Rule", "Rule", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@RuleOwner", "RuleOwner", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Default", "Default", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DefaultOwner", "DefaultOwner", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@SQLScript", "SQLScript", OleDbType.VarWChar));
		}

		protected override void AddUpdateCommandParameters(System.Data.IDbCommand updateCommand)
		{
			//Call Base
			base.AddUpdateCommandParameters(updateCommand);

			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@OwnerOriginal", "Owner", OleDbType.VarWChar, 255, DataRowVersion.Original));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Owner", "Owner", OleDbType.VarWChar,255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@NameOriginal", "Name", OleDbType.VarWChar, 255, DataRowVersion.Original));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar,255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@AllowNulls", "AllowNulls", OleDbType.Boolean));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@AllowIdentity", "AllowIdentity", OleDbType.Boolean));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@BaseType", "BaseType", OleDbType.VarWChar,255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Length", "Length", OleDbType.Integer));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@NumericPrecision", "NumericPrecision", OleDbType.Integer));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@NumericScale", "NumericScale", OleDbType.Integer));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Rule", "Rule", OleDbType.VarWChar,255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@RuleOwner", "RuleOwner", OleDbType.VarWChar,255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Default", "Default", OleDbType.VarWChar,255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DefaultOwner", "DefaultOwner", OleDbType.VarWChar,255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@SQLScript", "SQLScript", OleDbType.VarWChar));
		}

		/// <summary>
		/// The delete procedure receives only Owner and Name, so those two columns alone identify
		/// the row to remove.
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
		/// Returns the base class's own count plus the count from Adapter.Update on the mapped
		/// table. The commands are cached in AdapterCommands after the first call. Later calls only
		/// re-point them at the connection and transaction that DbConnection holds now.
		/// </summary>
		public override int Update(DataSet dataSetUpdate)
		{
			int recordsaffected = base.Update(dataSetUpdate);

			// InsertCommand stands in as the flag for all three commands, because the branch below
			// assigns them together.
			if (AdapterCommands.InsertCommand == null)
			{
				//Set Update Commands
				DbConnection.Open();

				IDbCommand insertCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				insertCommand.CommandText = InsertCommandName;
				// FirstReturnedRecord copies the first row that the procedure returns back into
				// the DataRow. This is how values set by the database reach the DataSet after an
				// insert or update.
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

			// The finally block closes the connection whether Adapter.Update returns or throws.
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
		/// Builds a new select-all command on every call rather than caching it. It returns the
		/// base class's count plus whatever LoadFromCommand reports.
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
		/// A null query throws ArgumentNullException. If the query has an empty TableName, it is
		/// given this adapter's table name, which changes the caller's Query object. The query then
		/// writes its SQL text into the command.
		/// </summary>
		public override int FillByQuery(DataSet dataSetFill, global::RAD.AppFramework.QueryObjects.Query queryDefinition)
		{
			IDbCommand selectCommand;

			if (queryDefinition == null) throw new ArgumentNullException("queryDefinition");
			
			selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.Text);
			if (queryDefinition.TableName.Length == 0)
				queryDefinition.TableName = "gp_schemaUserDataTypes_SelectAll";
			queryDefinition.BuildCommand(selectCommand);
			return LoadFromCommand(dataSetFill,selectCommand);
		}
		#endregion

		#region Database Specific Methods

		/// <summary>
		/// Unlike the AddXCommandParameters overrides, these parameters carry the passed-in Owner
		/// and Name values rather than column bindings. The method returns whatever LoadFromCommand
		/// reports for dataSetFill.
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

using System;
using System.Data;
using System.Data.SqlTypes;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.DataAccess;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
	/// <summary>
	/// This class is the base class for gp_schemaIndexes_SelectAllDataAdapter.
	/// </summary>
	public abstract class gp_schemaIndexes_SelectAllDataAdapterBase : DataAccessObject
	{
		/// <summary>
		/// Constructs a gp_schemaIndexes_SelectAllDataAdapterBase instance. This is protected so it can only be
		/// used by inheritors.
		/// </summary>
		/// <param name="dbconnection">The database connection to be used with the Adapter.</param>
		protected gp_schemaIndexes_SelectAllDataAdapterBase(DatabaseConnection dbconnection) : this()
		{
			// The parameterless constructor has already set the command names and table mapping
			// before the connection is attached here.
			UseConnectionAndTransaction(dbconnection);
		}

		/// <summary>
		/// Kept as a protected field rather than set in the constructor so an inheritor can point
		/// the key lookup at a different stored procedure.
		/// </summary>
		protected string SelectByObjectTypeAndObjectOwnerAndObjectNameAndNameAndColumnNameCommandName = @"gp_gp_schemaIndexes_SelectAll_SelectByObjectTypeAndObjectOwnerAndObjectNameAndNameAndColumnName";

		/// <summary>
		/// Constructs a gp_schemaIndexes_SelectAllDataAdapterBase instance.
		/// </summary>
		public gp_schemaIndexes_SelectAllDataAdapterBase() : base()
		{
			InsertCommandName = @"gp_gp_schemaIndexes_SelectAll_Insert";
			UpdateCommandName = @"gp_gp_schemaIndexes_SelectAll_Update";
			DeleteCommandName = @"gp_gp_schemaIndexes_SelectAll_Delete";
			SelectAllCommandName = @"gp_gp_schemaIndexes_SelectAll_SelectAll";
			// Maps the default "Table" result name to gp_schemaIndexes_SelectAll, so Fill and
			// Update work on that DataTable within the DataSet.
			Adapter.TableMappings.Add("Table", "gp_schemaIndexes_SelectAll");
		}

		/// <summary>
		/// Returns the object factory that this Adapter was generated with.
		/// Created this virtual method so this template will work with Configuration first.
		/// </summary>
		/// <returns>The DatabaseAccessObjectFactory that creates DatabaseAccessObjects for the base.</returns>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			// The factory chosen here decides the connection, command and parameter types used by
			// every method in this adapter.
			return CommonFactory.CreateDataObjectFactory();
		}

		/// <summary>
		/// This methods adds the parameters to the command object that is inserting data.
		/// </summary>
		/// <param name="insertCommand">The insert command object to add parameters to.</param>
		/// <remarks>This method inserts the inserts the command paramters in the order that the SelectAll
		/// procedure returns the fields.</remarks>
		protected override void AddInsertCommandParameters(IDbCommand insertCommand)
		{
			// The base parameters are added first, so the ones below follow any that the base
			// class supplies.
			base.AddInsertCommandParameters(insertCommand);
			// Each parameter binds to the DataRow column of the same name; renaming a column
			// without changing the second argument leaves the parameter unfilled.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectType", "ObjectType",  System.Data.OleDb.OleDbType.VarWChar,  255 ));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectOwner", "ObjectOwner",  System.Data.OleDb.OleDbType.VarWChar,  255 ));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectName", "ObjectName",  System.Data.OleDb.OleDbType.VarWChar,  255 ));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name",  System.Data.OleDb.OleDbType.VarWChar,  255 ));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ColumnName", "ColumnName",  System.Data.OleDb.OleDbType.VarWChar,  255 ));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Size", "Size",  System.Data.OleDb.OleDbType.Integer ));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@FillFactor", "FillFactor",  System.Data.OleDb.OleDbType.Integer ));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@IsOnComputed", "IsOnComputed",  System.Data.OleDb.OleDbType.Boolean ));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@NoRecompute", "NoRecompute",  System.Data.OleDb.OleDbType.Boolean ));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Clustered", "Clustered",  System.Data.OleDb.OleDbType.Boolean ));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@PrimaryKey", "PrimaryKey",  System.Data.OleDb.OleDbType.Boolean ));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@UniqueIndex", "UniqueIndex",  System.Data.OleDb.OleDbType.Boolean ));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@UniqueConstraint", "UniqueConstraint",  System.Data.OleDb.OleDbType.Boolean ));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Pad", "Pad",  System.Data.OleDb.OleDbType.Boolean ));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Ignoredup", "Ignoredup",  System.Data.OleDb.OleDbType.Boolean ));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Order", "Order",  System.Data.OleDb.OleDbType.Boolean ));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ColumnOrder", "ColumnOrder",  System.Data.OleDb.OleDbType.Integer ));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@FileGroup", "FileGroup",  System.Data.OleDb.OleDbType.VarWChar,  128 ));
			// No size is given, so SQLScript is not limited to the 255 or 128 characters used by
			// the other text parameters.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@SQLScript", "SQLScript",  System.Data.OleDb.OleDbType.VarWChar ));
		}


		/// <summary>
		/// This methods adds the parameters to the command object that is updating data.
		/// </summary>
		/// <param name="updateCommand">The update command object to add parameters to.</param>
		/// <remarks>The update procedure accepts the original key and the new values for the columns.
		/// The command parameters are added in the same order as the SelectAll procedure, except that all
		/// of the key columns are included at the end of the command</remarks>
		protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
		{
			base.AddUpdateCommandParameters(updateCommand);
			// Each key column is passed twice: the Original row version locates the existing row,
			// and the current value follows it, so a key can be changed in the same update.
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectTypeOriginal", "ObjectType",  System.Data.OleDb.OleDbType.VarWChar,  255, DataRowVersion.Original ));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectType", "ObjectType",  System.Data.OleDb.OleDbType.VarWChar,  255 ));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectOwnerOriginal", "ObjectOwner",  System.Data.OleDb.OleDbType.VarWChar,  255, DataRowVersion.Original ));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectOwner", "ObjectOwner",  System.Data.OleDb.OleDbType.VarWChar,  255 ));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectNameOriginal", "ObjectName",  System.Data.OleDb.OleDbType.VarWChar,  255, DataRowVersion.Original ));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectName", "ObjectName",  System.Data.OleDb.OleDbType.VarWChar,  255 ));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@NameOriginal", "Name",  System.Data.OleDb.OleDbType.VarWChar,  255, DataRowVersion.Original ));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name",  System.Data.OleDb.OleDbType.VarWChar,  255 ));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ColumnNameOriginal", "ColumnName",  System.Data.OleDb.OleDbType.VarWChar,  255, DataRowVersion.Original ));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ColumnName", "ColumnName",  System.Data.OleDb.OleDbType.VarWChar,  255 ));
			// Non-key columns pass only their current value, so they play no part in finding the
			// row to update.
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Size", "Size",  System.Data.OleDb.OleDbType.Integer ));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@FillFactor", "FillFactor",  System.Data.OleDb.OleDbType.Integer ));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@IsOnComputed", "IsOnComputed",  System.Data.OleDb.OleDbType.Boolean ));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@NoRecompute", "NoRecompute",  System.Data.OleDb.OleDbType.Boolean ));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Clustered", "Clustered",  System.Data.OleDb.OleDbType.Boolean ));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@PrimaryKey", "PrimaryKey",  System.Data.OleDb.OleDbType.Boolean ));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@UniqueIndex", "UniqueIndex",  System.Data.OleDb.OleDbType.Boolean ));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@UniqueConstraint", "UniqueConstraint",  System.Data.OleDb.OleDbType.Boolean ));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Pad", "Pad",  System.Data.OleDb.OleDbType.Boolean ));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Ignoredup", "Ignoredup",  System.Data.OleDb.OleDbType.Boolean ));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Order", "Order",  System.Data.OleDb.OleDbType.Boolean ));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ColumnOrder", "ColumnOrder",  System.Data.OleDb.OleDbType.Integer ));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@FileGroup", "FileGroup",  System.Data.OleDb.OleDbType.VarWChar,  128 ));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@SQLScript", "SQLScript",  System.Data.OleDb.OleDbType.VarWChar ));

		}

		/// <summary>
		/// This methods adds the parameters to the command object that is deleting data.
		/// </summary>
		/// <param name="deleteCommand">The delete command object to add parameters to.</param>
		/// <remarks>The delete procedure accepts all of the key columns.  The command parameters are added in the
		/// same order as the SelectAll procedure.</remarks>
		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
		{
			// Only the five key columns are sent, so these five must identify a single row for a
			// delete to affect just one record.
			base.AddDeleteCommandParameters(deleteCommand);
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectType", "ObjectType",  System.Data.OleDb.OleDbType.VarWChar,  255 ));
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectOwner", "ObjectOwner",  System.Data.OleDb.OleDbType.VarWChar,  255 ));
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectName", "ObjectName",  System.Data.OleDb.OleDbType.VarWChar,  255 ));
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name",  System.Data.OleDb.OleDbType.VarWChar,  255 ));
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ColumnName", "ColumnName",  System.Data.OleDb.OleDbType.VarWChar,  255 ));
		}

		/// <summary>
		/// Updates the gp_schemaIndexes table in the database with the current state of the inserted, updated and deleted
		/// rows in the dataSetUpdate parameter.
		/// </summary>
		/// <param name="dataSetUpdate">The DataSet object that contains the updated, inserted and deleted rows in the 
		/// gp_schemaIndexes in the database.</param>
		/// <returns>The number of rows updated in the database.</returns>
		public override int Update(DataSet dataSetUpdate)
		{
			// Whatever rows the base class has already saved are counted in the total returned
			// below.
			int resultCount = base.Update(dataSetUpdate);
			// Commands are built only on the first call. Later calls reuse them and only rebind
			// them to the current connection and transaction.
			if (AdapterCommands.InsertCommand == null)
			{
				// The connection is opened before the commands are created, so the DbConnection
				// state is ready when they take it.
				DbConnection.Open();
				IDbCommand insertCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				insertCommand.CommandText = InsertCommandName;
				// Values from the first row the procedure returns are copied back into the
				// DataRow, for example values set by the server.
				insertCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddInsertCommandParameters(insertCommand);
				AdapterCommands.InsertCommand = insertCommand;

				IDbCommand updateCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				updateCommand.CommandText = UpdateCommandName;
				updateCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddUpdateCommandParameters(updateCommand);
				AdapterCommands.UpdateCommand = updateCommand;

				IDbCommand deleteCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				deleteCommand.CommandText = DeleteCommandName;
				// The delete command keeps the default UpdatedRowSource, because a deleted row has
				// nothing to refresh.
				AddDeleteCommandParameters(deleteCommand);
				AdapterCommands.DeleteCommand = deleteCommand;

			}
			else
			{
				DbConnection.Open();
				// The reused commands may still hold an earlier connection or transaction, so they
				// are rebound before every update.
				AdapterCommands.InsertCommand.Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.InsertCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
				AdapterCommands.UpdateCommand.Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.UpdateCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
				AdapterCommands.DeleteCommand.Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.DeleteCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
			}
			try
			{
				// Inserted, changed and deleted rows are all sent in one Adapter.Update call,
				// using the commands prepared above.
				resultCount += Adapter.Update(dataSetUpdate);
			}
			finally
			{
				// The connection is closed even when Update throws, so a failed save does not
				// leave it open.
				DbConnection.Close();
			}
			return resultCount;
		}

		/// <summary>
		/// Fills the dataSetFill with all rows returned by the SelectAll stored procedure.
		/// </summary>
		/// <param name="dataSetFill">The DataSet object to fill with the list of gp_schemaIndexes.</param>
		/// <returns>The number of rows added into the dataSetFill.</returns>
		public override int Fill(DataSet dataSetFill)
		{
			// The count from the base Fill is added to the rows loaded by the SelectAll procedure.
			int resultCount = base.Fill(dataSetFill);
			IDbCommand selectAllCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			selectAllCommand.CommandText = SelectAllCommandName;
			resultCount += LoadFromCommand(dataSetFill, selectAllCommand);
			return resultCount;
		}

		/// <summary>
		/// Fills the dataSetFill with a list of all rows in the gp_schemaIndexes table that match 
		/// the query definition in queryDefinition.
		/// </summary>
		/// <param name="dataSetFill">The DataSet object to fill with the list of gp_schemaIndexes.</param>
		/// <param name="queryDefinition">The definition of the query to use when filling dataSetFill.</param>
		/// <returns>The number of rows into the dataSetFill.</returns>
		/// <remarks>The query definition is a simple object model that allows you to describe where
		/// clauses and order by clauses, and pass them into the groups provided procedure. You could use
		/// this to dynamically construct queries using a simple object model instead of having to hand
		/// code SQL.</remarks>
		public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			if (queryDefinition == null)
			{
				// The check comes before TableName is read below, which would otherwise throw a
				// NullReferenceException.
				throw new ArgumentNullException("queryDefinition");
			}

			IDbCommand tableCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.Text);
			// An empty TableName makes the query run against gp_schemaIndexes_SelectAll. This
			// changes the caller's Query object.
			if (queryDefinition.TableName.Length == 0)
			{
				queryDefinition.TableName = "gp_schemaIndexes_SelectAll";
			}

			queryDefinition.BuildCommand(tableCommand);
			return (LoadFromCommand(dataSetFill, tableCommand));
		}

		/// <summary>
		/// Fills the dataSetFill with the row of gp_schemaIndexes identified by the key parameters.
		/// </summary>
		/// <param name="dataSetFill">The DataSet object to fill with the result of the 
		/// SelectByObjectTypeAndObjectOwnerAndObjectNameAndNameAndColumnName stored procedure.</param>
		/// <param name="ObjectType">ObjectType in the database.</param>
		/// <param name="ObjectOwner">ObjectOwner in the database.</param>
		/// <param name="ObjectName">ObjectName in the database.</param>
		/// <param name="Name">Name in the database.</param>
		/// <param name="ColumnName">ColumnName in the database.</param>
		/// <returns>The number of rows added into the dataSetFill.</returns>
		public int FillByObjectTypeAndObjectOwnerAndObjectNameAndNameAndColumnName(
			DataSet dataSetFill, 
			String ObjectType, 
			String ObjectOwner, 
			String ObjectName, 
			String Name, 
			String ColumnName)
		{
			// The five arguments are sent as input values in the key order used by the delete
			// command, each limited to 255 characters.
			IDbCommand commandByObjectTypeAndObjectOwnerAndObjectNameAndNameAndColumnName = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			commandByObjectTypeAndObjectOwnerAndObjectNameAndNameAndColumnName.CommandText = SelectByObjectTypeAndObjectOwnerAndObjectNameAndNameAndColumnNameCommandName;
			commandByObjectTypeAndObjectOwnerAndObjectNameAndNameAndColumnName.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectType", System.Data.OleDb.OleDbType.VarWChar,  255, ObjectType));
			commandByObjectTypeAndObjectOwnerAndObjectNameAndNameAndColumnName.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectOwner", System.Data.OleDb.OleDbType.VarWChar,  255, ObjectOwner));
			commandByObjectTypeAndObjectOwnerAndObjectNameAndNameAndColumnName.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectName", System.Data.OleDb.OleDbType.VarWChar,  255, ObjectName));
			commandByObjectTypeAndObjectOwnerAndObjectNameAndNameAndColumnName.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", System.Data.OleDb.OleDbType.VarWChar,  255, Name));
			commandByObjectTypeAndObjectOwnerAndObjectNameAndNameAndColumnName.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ColumnName", System.Data.OleDb.OleDbType.VarWChar,  255, ColumnName));
			return LoadFromCommand(dataSetFill, commandByObjectTypeAndObjectOwnerAndObjectNameAndNameAndColumnName);
		}
	}
}

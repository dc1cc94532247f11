/*
 * Maps the schemaIndexes table of a DataSet onto stored procedures for insert, update, delete and
 * select-all, plus a text query and a select by five key values. The constructor sets the
 * procedure names and the table mapping. Update builds the three write commands once, when
 * InsertCommand is still null, and on later calls reuses them with the current connection and
 * transaction. It opens the connection before the adapter runs and closes it in a finally block.
 * The key columns ObjectType, ObjectOwner, ObjectName, Name and ColumnName appear in the update's
 * original-value parameters, the delete parameters and the keyed select.
 */
using System;
using System.Data;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
    
    /// <summary>
	///		Business object abstract class for schemaIndexes.
	/// </summary>
	/// <remarks>
	///		Data Adapter base class for schemaIndexes object. ***DO NOT CHANGE***
	/// </remarks>
    public abstract class schemaIndexesDataAdapterBase : DataAccessObject
    {
		/// <summary>
		///		Constructor using an existing database connection
		/// </summary>
		/// <remarks>
		///		Constructor class. ***DO NOT CHANGE***
		/// </remarks>
		protected schemaIndexesDataAdapterBase(DatabaseConnection dbconnection) : this()
		{
			// Runs after this(), so the procedure names and the table mapping are already set when
			// the supplied connection is handed to the base class.
			UseConnectionAndTransaction(dbconnection);
		}


		/// <summary>
		/// Procedure name read only by
		/// FillByObjectTypeAndObjectOwnerAndObjectNameAndNameAndColumnName. It is protected and not
		/// readonly, so a derived class can replace it before that call.
		/// </summary>
		protected string SelectByObjectTypeAndObjectOwnerAndObjectNameAndNameAndColumnNameCommandName = "gp_schemaIndexes_SelectByObjectTypeAndObjectOwnerAndObjectNameAndNameAndColumnName";


		/// <summary>
		///		Default Constructor
		/// </summary>
		/// <remarks>
		///		Default Constructor class. ***DO NOT CHANGE***
		/// </remarks>
		public schemaIndexesDataAdapterBase()
		{
			// Update reads these three names only while building its commands on the first call.
			// Changing them after the first Update does not affect the cached insert, update and
			// delete commands.
			InsertCommandName = "gp_schemaIndexes_Insert";
			UpdateCommandName = "gp_schemaIndexes_Update";
			DeleteCommandName = "gp_schemaIndexes_Delete";
			// Unlike the write names, this one is read again on every Fill call.
			SelectAllCommandName = "gp_schemaIndexes_SelectAll";
			
			// Maps the adapter's default source table "Table" to the DataSet table
			// "schemaIndexes", so fill and update both use that table.
			Adapter.TableMappings.Add("Table", "schemaIndexes");
		}

        /// <summary>
        /// Hook for the factory behind DataObjectFactory; CommonFactory decides which provider
        /// objects the commands and parameters come from.
        /// </summary>
        protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
        {
            return CommonFactory.CreateDataObjectFactory();
        }

    
    	/// <summary>
		///		Adds new Insert command parameters
		/// </summary>
		/// <param name="insertCommand">
		///		Insert Command object
		/// </param>
		/// <remarks>
		///		AddInsertCommandParameters method. ***DO NOT CHANGE***
		/// </remarks>
		protected override void AddInsertCommandParameters(IDbCommand insertCommand)
		{
			// The base parameters are added first, so the columns below follow them in the
			// command's parameter list.
			base.AddInsertCommandParameters(insertCommand);
			// The second argument names the DataRow column whose current value the adapter copies
			// into the parameter for each inserted row.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectType", "ObjectType", global::System.Data.OleDb.OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectOwner", "ObjectOwner", global::System.Data.OleDb.OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectName", "ObjectName", global::System.Data.OleDb.OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", global::System.Data.OleDb.OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ColumnName", "ColumnName", global::System.Data.OleDb.OleDbType.VarWChar, 255));
			// Integer parameters are given no size; only the text parameters carry a length.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Size", "Size", global::System.Data.OleDb.OleDbType.Integer));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@FillFactor", "FillFactor", global::System.Data.OleDb.OleDbType.Integer));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@IsOnComputed", "IsOnComputed", global::System.Data.OleDb.OleDbType.Boolean));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@NoRecompute", "NoRecompute", global::System.Data.OleDb.OleDbType.Boolean));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Clustered", "Clustered", global::System.Data.OleDb.OleDbType.Boolean));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@PrimaryKey", "PrimaryKey", global::System.Data.OleDb.OleDbType.Boolean));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@UniqueIndex", "UniqueIndex", global::System.Data.OleDb.OleDbType.Boolean));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@UniqueConstraint", "UniqueConstraint", global::System.Data.OleDb.OleDbType.Boolean));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Pad", "Pad", global::System.Data.OleDb.OleDbType.Boolean));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Ignoredup", "Ignoredup", global::System.Data.OleDb.OleDbType.Boolean));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Order", "Order", global::System.Data.OleDb.OleDbType.Boolean));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ColumnOrder", "ColumnOrder", global::System.Data.OleDb.OleDbType.Integer));
			// FileGroup is capped at 128 characters, while the name columns above allow 255.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@FileGroup", "FileGroup", global::System.Data.OleDb.OleDbType.VarWChar, 128));
			// SQLScript is the only text parameter created without a length.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@SQLScript", "SQLScript", global::System.Data.OleDb.OleDbType.VarWChar));
			
		}

		/// <summary>
		///		Adds new Update command parameters
		/// </summary>
		/// <param name="updateCommand">
		///		Update Command object
		/// </param>
		/// <remarks>
		///		AddUpdateCommandParameters method. ***DO NOT CHANGE***
		/// </remarks>
		protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
		{
			// Base parameters come first, as in the insert command.
			base.AddUpdateCommandParameters(updateCommand);
			// Each key column is sent twice: the Original version holds the value the row had when
			// it was loaded or last accepted, so the procedure can still find the row after a key
			// is edited. For example, a row loaded with Name "IX_A" and renamed to "IX_B" sends
			// @NameOriginal "IX_A" and @Name "IX_B".
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectTypeOriginal", "ObjectType", global::System.Data.OleDb.OleDbType.VarWChar, 255, global::System.Data.DataRowVersion.Original));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectType", "ObjectType", global::System.Data.OleDb.OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectOwnerOriginal", "ObjectOwner", global::System.Data.OleDb.OleDbType.VarWChar, 255, global::System.Data.DataRowVersion.Original));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectOwner", "ObjectOwner", global::System.Data.OleDb.OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectNameOriginal", "ObjectName", global::System.Data.OleDb.OleDbType.VarWChar, 255, global::System.Data.DataRowVersion.Original));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectName", "ObjectName", global::System.Data.OleDb.OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@NameOriginal", "Name", global::System.Data.OleDb.OleDbType.VarWChar, 255, global::System.Data.DataRowVersion.Original));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", global::System.Data.OleDb.OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ColumnNameOriginal", "ColumnName", global::System.Data.OleDb.OleDbType.VarWChar, 255, global::System.Data.DataRowVersion.Original));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ColumnName", "ColumnName", global::System.Data.OleDb.OleDbType.VarWChar, 255));
			// Columns from Size onward are not part of the key, so only their current values are
			// sent.
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Size", "Size", global::System.Data.OleDb.OleDbType.Integer));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@FillFactor", "FillFactor", global::System.Data.OleDb.OleDbType.Integer));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@IsOnComputed", "IsOnComputed", global::System.Data.OleDb.OleDbType.Boolean));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@NoRecompute", "NoRecompute", global::System.Data.OleDb.OleDbType.Boolean));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Clustered", "Clustered", global::System.Data.OleDb.OleDbType.Boolean));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@PrimaryKey", "PrimaryKey", global::System.Data.OleDb.OleDbType.Boolean));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@UniqueIndex", "UniqueIndex", global::System.Data.OleDb.OleDbType.Boolean));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@UniqueConstraint", "UniqueConstraint", global::System.Data.OleDb.OleDbType.Boolean));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Pad", "Pad", global::System.Data.OleDb.OleDbType.Boolean));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Ignoredup", "Ignoredup", global::System.Data.OleDb.OleDbType.Boolean));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Order", "Order", global::System.Data.OleDb.OleDbType.Boolean));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ColumnOrder", "ColumnOrder", global::System.Data.OleDb.OleDbType.Integer));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@FileGroup", "FileGroup", global::System.Data.OleDb.OleDbType.VarWChar, 128));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@SQLScript", "SQLScript", global::System.Data.OleDb.OleDbType.VarWChar));
			
		}

		/// <summary>
		///		Adds new Delete command parameters
		/// </summary>
		/// <param name="deleteCommand">
		///		Delete Command object
		/// </param>
		/// <remarks>
		///		AddDeleteCommandParameters method. ***DO NOT CHANGE***
		/// </remarks>
		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
		{
			// Only the five key columns are passed, as they identify the row to delete; no other
			// column is sent.
			base.AddDeleteCommandParameters(deleteCommand);
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectType", "ObjectType", global::System.Data.OleDb.OleDbType.VarWChar, 255));
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectOwner", "ObjectOwner", global::System.Data.OleDb.OleDbType.VarWChar, 255));
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectName", "ObjectName", global::System.Data.OleDb.OleDbType.VarWChar, 255));
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", global::System.Data.OleDb.OleDbType.VarWChar, 255));
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ColumnName", "ColumnName", global::System.Data.OleDb.OleDbType.VarWChar, 255));
			
		}

		/// <summary>
		///		Saves a specific schemaIndexesDataSet instance using the configured SQL statements and commands.
		/// </summary>
		/// <param name="dataSetUpdate">schemaIndexesDataSet instance to be saved</param>
		/// <returns>Number of records affected</returns>
		/// <remarks>
		///		***DO NOT CHANGE***
		///		Update method.
		/// </remarks>
		public override int Update(DataSet dataSetUpdate)
		{
			// The base class's count is taken first and added to the adapter's count in the return
			// value.
			int retValue = base.Update(dataSetUpdate);
			// A null InsertCommand marks that none of the three commands exist yet. All three are
			// built together here, so the else branch treats UpdateCommand and DeleteCommand as
			// set.
			if( AdapterCommands.InsertCommand == null )
			{
				// The connection is opened in both branches; the only Close is in the finally
				// block around Adapter.Update.
				DbConnection.Open();

				// Insert Command
				IDbCommand insertCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				insertCommand.CommandText = InsertCommandName;
				// FirstReturnedRecord copies the first row the procedure returns back into the
				// DataRow, so values set by the database appear in the DataSet after the insert.
				insertCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddInsertCommandParameters(insertCommand);
				AdapterCommands.InsertCommand = insertCommand;

				// Update Command
				IDbCommand updateCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				updateCommand.CommandText = UpdateCommandName;
				// Same write-back as the insert, so values returned by the update procedure reach
				// the row.
				updateCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddUpdateCommandParameters(updateCommand);
				AdapterCommands.UpdateCommand = updateCommand;

				// Delete Command
				IDbCommand deleteCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				// The delete command sets no UpdatedRowSource and keeps the command's default.
				deleteCommand.CommandText = DeleteCommandName;
				AddDeleteCommandParameters(deleteCommand);
				AdapterCommands.DeleteCommand = deleteCommand;
			}
			else
			{
				DbConnection.Open();

				//	All other updates are connected
				AdapterCommands.InsertCommand.Connection = (IDbConnection)DbConnection.Connection;
				// Cached commands keep the connection and transaction from an earlier call, so
				// each one is rebound here to the current connection and transaction before the
				// adapter runs them.
				AdapterCommands.InsertCommand.Transaction = (IDbTransaction)DbConnection.Transaction;

				AdapterCommands.UpdateCommand.Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.UpdateCommand.Transaction = (IDbTransaction)DbConnection.Transaction;

				AdapterCommands.DeleteCommand.Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.DeleteCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
			}
			
			try
			{
				// The adapter runs the insert, update or delete command for each changed row of
				// the mapped table. For example, a base count of 0 and three changed rows return
				// 3.
				return retValue + Adapter.Update(dataSetUpdate);
			}
			
			finally
			{
				// Runs even when Adapter.Update throws, so the connection opened above is closed
				// on both success and failure.
				DbConnection.Close();
			}
		}

		/// <summary>
		///		Fills a schemaIndexesDataSet with values from the Data Source using the configured SQL statements and commands.
		/// </summary>
		/// <param name="dataSetFill">schemaIndexesDataSet instance to be filled</param>
		/// <returns>Number of records found</returns>
		/// <remarks>
		///		***DO NOT CHANGE***
		///		Fill method.
		/// </remarks>
		public override int Fill(DataSet dataSetFill)
		{
			// The result is the base class's count plus the rows loaded by the select-all
			// procedure.
			int retValue = base.Fill(dataSetFill);
			IDbCommand command = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			command.CommandText = SelectAllCommandName;
			return retValue + LoadFromCommand(dataSetFill, command);
		}

		public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			// The null check comes before any command is created, so a null query throws without
			// touching the connection.
			if (queryDefinition == null)
			{
				throw new ArgumentNullException("queryDefinition");
			}

			IDbCommand command = DataObjectFactory.CreateCommand(DbConnection, CommandType.Text);
			
			// An empty TableName is replaced on the caller's Query object, so the default stays
			// set after the call. A null TableName throws here on Length.
			if (queryDefinition.TableName.Length == 0)
			{
				// The default query source "viewschemaIndexes" differs from the "schemaIndexes"
				// name used by the table mapping.
				queryDefinition.TableName = "viewschemaIndexes";
			}

			// BuildCommand fills in the text command from the query definition before it is
			// loaded.
			queryDefinition.BuildCommand(command);
			return LoadFromCommand(dataSetFill, command);
		}

		/// <summary>
		/// Loads the rows matching all five key values through the keyed select procedure and
		/// returns LoadFromCommand's count. Unlike Fill, it adds no count from the base class.
		/// </summary>
		public int FillByObjectTypeAndObjectOwnerAndObjectNameAndNameAndColumnName(DataSet dataSetFill, 
			System.String ObjectType, 
			System.String ObjectOwner, 
			System.String ObjectName, 
			System.String Name, 
			System.String ColumnName)
		{
			IDbCommand command = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			command.CommandText = SelectByObjectTypeAndObjectOwnerAndObjectNameAndNameAndColumnNameCommandName;

			// These parameters carry the argument values themselves rather than being bound to
			// DataRow columns, each sized 255 like the key columns.
			command.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectType", global::System.Data.OleDb.OleDbType.VarWChar, 255, ObjectType));
			command.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectOwner", global::System.Data.OleDb.OleDbType.VarWChar, 255, ObjectOwner));
			command.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectName", global::System.Data.OleDb.OleDbType.VarWChar, 255, ObjectName));
			command.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", global::System.Data.OleDb.OleDbType.VarWChar, 255, Name));
			command.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ColumnName", global::System.Data.OleDb.OleDbType.VarWChar, 255, ColumnName));

			return LoadFromCommand(dataSetFill, command);        
		}
		
    }
}

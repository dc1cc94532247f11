/*
 * Maps the rows of a dataset table named gp_schemaKeys_SelectAll to stored procedures for insert,
 * update, delete and select. The constructors set the procedure names and the table mapping. The
 * three Add…CommandParameters overrides describe how each procedure's parameters bind to row
 * columns. Update builds the adapter commands from those names and overrides on its first call,
 * and later calls only reattach the commands to the current connection and transaction before the
 * adapter writes the changed rows. The Fill methods each set up a select command and load its rows
 * through LoadFromCommand, returning the number of rows loaded.
 */
using System;
using System.Data;
using System.Data.OleDb;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{

	/// <summary>
	/// Provides data access methods for gp_schemaKeys_SelectAllDataAdapter
	/// </summary>
	public abstract class gp_schemaKeys_SelectAllDataAdapterBase : DataAccessObject
	{

		#region Data Access Methods


		/// <summary>
		/// Chains to the parameterless constructor, so the procedure names and the table mapping
		/// are in place before the given connection and its transaction are attached.
		/// </summary>
		protected gp_schemaKeys_SelectAllDataAdapterBase(DatabaseConnection dbconnection) : this()
		{	
			UseConnectionAndTransaction(dbconnection);
		}

        /// <summary>
        /// Holds the procedure name used by the eight-argument fill method. It is a protected
        /// instance field, so a derived adapter can point that method at another procedure by
        /// assigning it.
        /// </summary>
        protected string SelectByObjectOwnerAndObjectNameAndNameAndKeyColumnAndReferencedTableOwnerAndReferencedTableNameAndReferencedColumnAndOrderCommandName = "gp_gp_schemaKeys_SelectAll_SelectByObjectOwnerAndObjectNameAndNameAndKeyColumnAndReferencedTableOwnerAndReferencedTableNameAndReferencedColumnAndOrder";

  

		/// <summary>
		/// Names the insert, update, delete and select-all procedures. It also maps the adapter's
		/// default result table, "Table", to a DataTable called gp_schemaKeys_SelectAll, so the
		/// adapter fills that table of the dataset and writes its changed rows back from it.
		/// </summary>
		public gp_schemaKeys_SelectAllDataAdapterBase()
		{

			//  Set the Data Adapter info
			InsertCommandName = "gp_gp_schemaKeys_SelectAll_Insert";
			UpdateCommandName = "gp_gp_schemaKeys_SelectAll_Update";
			DeleteCommandName = "gp_gp_schemaKeys_SelectAll_Delete";
			SelectAllCommandName = "gp_gp_schemaKeys_SelectAll_SelectAll";

            //  Set the table-to-table mappings
			Adapter.TableMappings.Add("Table", "gp_schemaKeys_SelectAll");
        }

    
		/// <summary>
		/// Returns the shared CommonFactory's factory as this object's data object factory. Every
		/// command and parameter in this class is created through DataObjectFactory.
		/// </summary>
		protected override global::RAD.AppFramework.Data.DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CYVETO.SQLAuditor.RAD.Common.CommonFactory.CreateDataObjectFactory();
		}

        /// <summary>
        /// Appends one parameter per column, sixteen in all, after any parameters the base class
        /// adds. Each parameter is paired with the column named in its second argument and takes
        /// that column's current value.
        /// </summary>
        protected override void AddInsertCommandParameters(IDbCommand insertCommand) 
		{
			base.AddInsertCommandParameters (insertCommand);
				insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectOwner", "ObjectOwner", OleDbType.VarWChar, 255));
				insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectName", "ObjectName", OleDbType.VarWChar, 255));
				insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 255));
				insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@KeyColumn", "KeyColumn", OleDbType.VarWChar, 255));
				insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReferencedTableOwner", "ReferencedTableOwner", OleDbType.VarWChar, 255));
				insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReferencedTableName", "ReferencedTableName", OleDbType.VarWChar, 255));
				insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReferencedColumn", "ReferencedColumn", OleDbType.VarWChar, 255));
				insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReferencedKey", "ReferencedKey", OleDbType.VarWChar, 255));
				// Order, FillFactor and ID are sent as integers and the five flags as booleans.
				// The remaining eight columns, ReferencedKey among them, are sent as strings of
				// size 255.
				insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Order", "Order", OleDbType.Integer));
				insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@FillFactor", "FillFactor", OleDbType.Integer));
				insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Checked", "Checked", OleDbType.Boolean));
				insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Clustered", "Clustered", OleDbType.Boolean));
				insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ExcludeReplication", "ExcludeReplication", OleDbType.Boolean));
				insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@IsUpdateCascade", "IsUpdateCascade", OleDbType.Boolean));
				insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@IsDeleteCascade", "IsDeleteCascade", OleDbType.Boolean));
				insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ID", "ID", OleDbType.Integer));
        }

        protected override void AddUpdateCommandParameters(IDbCommand updateCommand) 
		{
			base.AddUpdateCommandParameters (updateCommand);
				updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectOwnerOriginal", "ObjectOwner", OleDbType.VarWChar, 255, DataRowVersion.Original));
				updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectOwner", "ObjectOwner", OleDbType.VarWChar, 255));
				updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectNameOriginal", "ObjectName", OleDbType.VarWChar, 255, DataRowVersion.Original));
				updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectName", "ObjectName", OleDbType.VarWChar, 255));
				updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@NameOriginal", "Name", OleDbType.VarWChar, 255, DataRowVersion.Original));
				updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 255));
				updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@KeyColumnOriginal", "KeyColumn", OleDbType.VarWChar, 255, DataRowVersion.Original));
				updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@KeyColumn", "KeyColumn", OleDbType.VarWChar, 255));
				updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReferencedTableOwnerOriginal", "ReferencedTableOwner", OleDbType.VarWChar, 255, DataRowVersion.Original));
				updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReferencedTableOwner", "ReferencedTableOwner", OleDbType.VarWChar, 255));
				updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReferencedTableNameOriginal", "ReferencedTableName", OleDbType.VarWChar, 255, DataRowVersion.Original));
				updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReferencedTableName", "ReferencedTableName", OleDbType.VarWChar, 255));
				updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReferencedColumnOriginal", "ReferencedColumn", OleDbType.VarWChar, 255, DataRowVersion.Original));
				updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReferencedColumn", "ReferencedColumn", OleDbType.VarWChar, 255));
				updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@OrderOriginal", "Order", OleDbType.Integer, DataRowVersion.Original));
				updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Order", "Order", OleDbType.Integer));
				updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReferencedKey", "ReferencedKey", OleDbType.VarWChar, 255));
				updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@FillFactor", "FillFactor", OleDbType.Integer));
				updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Checked", "Checked", OleDbType.Boolean));
				updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Clustered", "Clustered", OleDbType.Boolean));
				updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ExcludeReplication", "ExcludeReplication", OleDbType.Boolean));
				updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@IsUpdateCascade", "IsUpdateCascade", OleDbType.Boolean));
				updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@IsDeleteCascade", "IsDeleteCascade", OleDbType.Boolean));
				updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ID", "ID", OleDbType.Integer));
        }


		/// <summary>
		/// Deletion sends only the eight columns that the update also sends in original form,
		/// ObjectOwner through Order. ReferencedKey, the flags, FillFactor and ID are not passed.
		/// </summary>
		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand) 
		{
			base.AddDeleteCommandParameters (deleteCommand);
				deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectOwner", "ObjectOwner", OleDbType.VarWChar, 255));
				deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectName", "ObjectName", OleDbType.VarWChar, 255));
				deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 255));
				deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@KeyColumn", "KeyColumn", OleDbType.VarWChar, 255));
				deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReferencedTableOwner", "ReferencedTableOwner", OleDbType.VarWChar, 255));
				deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReferencedTableName", "ReferencedTableName", OleDbType.VarWChar, 255));
				deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReferencedColumn", "ReferencedColumn", OleDbType.VarWChar, 255));
				deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Order", "Order", OleDbType.Integer));
        }


		/// <summary>
		/// Updates the database based on the contents of the
		/// dataset.
		/// </summary>
		/// <param name="dataSetUpdate">The dataset containing the tables and updated rows.</param>
		/// <returns>The number of rows that were updated.</returns>
		public override int Update(DataSet dataSetUpdate) 
		{
            // Runs the base class update first; its row count is added to this adapter's own count
            // at the end.
            int rowsAffected = base.Update(dataSetUpdate);

			// A null insert command marks the first Update on this instance. All three commands
			// are then built once and kept in AdapterCommands, and later calls take the else
			// branch.
			if ( AdapterCommands.InsertCommand == null)
			{
				// Opens the connection for the adapter update below; the finally block closes it
				// again.
				DbConnection.Open();

				// Create a new command object
				IDbCommand insertCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);

				// Setup the command object
				insertCommand.CommandText = InsertCommandName;
				// After each insert, the first record the procedure returns is copied back into
				// the DataRow. Any values in it overwrite the row's columns of the same name.
				insertCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;

				// setup all of the parameters
				AddInsertCommandParameters(insertCommand);

				AdapterCommands.InsertCommand = insertCommand;

				// Create a new command object
				IDbCommand updateCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);

				// Setup the command object
				updateCommand.CommandText = UpdateCommandName;
				// Updated rows are refreshed the same way. The delete command gets no such
				// setting, so deleted rows take nothing back.
				updateCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
		
				// Setup all of the parameters
				AddUpdateCommandParameters(updateCommand);

				// Storing the commands here keeps them for the later calls that take the else
				// branch.
				AdapterCommands.UpdateCommand = updateCommand;

				// Create a new command object
				IDbCommand deleteCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				
				// Setup the command object
				deleteCommand.CommandText = DeleteCommandName;

				// setup all of the parameters
				AddDeleteCommandParameters(deleteCommand);

				AdapterCommands.DeleteCommand = deleteCommand;
			}
			else
			{
				// Later calls reuse the stored commands but reattach all three to the connection
				// and transaction DbConnection holds at this call.
				DbConnection.Open();

				// Update the database with the connection and transaction
				AdapterCommands.InsertCommand.Connection = DbConnection.Connection;
				AdapterCommands.InsertCommand.Transaction = DbConnection.Transaction;
																	 
				// Update the database with the connection and transaction
				AdapterCommands.UpdateCommand.Connection = DbConnection.Connection;
				AdapterCommands.UpdateCommand.Transaction = DbConnection.Transaction;

				// Update the database with the connection and transaction
				AdapterCommands.DeleteCommand.Connection = DbConnection.Connection;
				AdapterCommands.DeleteCommand.Transaction = DbConnection.Transaction;
			}
				
			try
			{
				// The adapter sends each changed row of the mapped table through the matching
				// command. The result is the base count plus the rows handled here; for example, 0
				// from the base and 3 changed rows return 3. The finally block closes the
				// connection even when the adapter throws.
				return rowsAffected + Adapter.Update(dataSetUpdate);
			}
			finally
			{
				DbConnection.Close();
			}
		}

		/// <summary>
		/// Fills a dataset with data from the default SelectAll command
		/// object.
		/// </summary>
		/// <param name="dataSetFill">The dataset to be filled.</param>
		/// <returns>The number of rows loaded.</returns>
		public override int Fill(DataSet dataSetFill) 
        {
            // Rows come from two sources: whatever the base Fill loads, then the select-all
            // procedure. The returned count is their sum, so 0 from the base plus 12 from the
            // procedure returns 12.
            int rowsAffected = base.Fill(dataSetFill);

			// create a new command object
			IDbCommand command = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			// Runs the select-all procedure named in the constructor.
			command.CommandText = SelectAllCommandName;

            return rowsAffected + LoadFromCommand(dataSetFill, command);
		}
        
		/// <summary>
		/// Fills a dataset with data based on the contents of a query
		/// object.
		/// </summary>
		/// <param name="dataSetFill">The dataset to be filled.</param>
		/// <param name="queryDefinition">The query definition.</param>
		/// <returns>The number of rows loaded.</returns>
		public override int FillByQuery(DataSet dataSetFill, Query queryDefinition) 
		{
			// A null query is refused before any command is built.
			if (queryDefinition == null)
			{
				throw new System.ArgumentNullException("queryDefinition");
			}
	
			// create a new command object
			IDbCommand command = DataObjectFactory.CreateCommand(DbConnection, CommandType.Text);

			// A query with an empty table name is aimed at the mapped table name, and this change
			// stays on the caller's Query object.
			if (queryDefinition.TableName.Length == 0)
			{
				queryDefinition.TableName = "gp_schemaKeys_SelectAll";
			}
			// The query object fills in the text command. Unlike Fill, no base-class rows are
			// added to the count.
			queryDefinition.BuildCommand(command);

			return LoadFromCommand(dataSetFill, command);
		}

		/// <summary>
		/// Gets a filled dataset using SelectByObjectOwnerAndObjectNameAndNameAndKeyColumnAndReferencedTableOwnerAndReferencedTableNameAndReferencedColumnAndOrderCommand
		/// </summary>
		/// <returns>typed dataset</returns>
		public int FillByObjectOwnerAndObjectNameAndNameAndKeyColumnAndReferencedTableOwnerAndReferencedTableNameAndReferencedColumnAndOrder(DataSet dataSetFill, string ObjectOwner, string ObjectName, string Name, string KeyColumn, string ReferencedTableOwner, string ReferencedTableName, string ReferencedColumn, int Order)
		{
			// Create a new command object
			IDbCommand command = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);

			// Setup the command object
            command.CommandText = SelectByObjectOwnerAndObjectNameAndNameAndKeyColumnAndReferencedTableOwnerAndReferencedTableNameAndReferencedColumnAndOrderCommandName;

			// Add parameters
			command.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectOwner", OleDbType.VarWChar, 255, ObjectOwner));
			command.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectName", OleDbType.VarWChar, 255, ObjectName));
			command.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", OleDbType.VarWChar, 255, Name));
			command.Parameters.Add(DataObjectFactory.CreateCommandParameter("@KeyColumn", OleDbType.VarWChar, 255, KeyColumn));
			command.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReferencedTableOwner", OleDbType.VarWChar, 255, ReferencedTableOwner));
			command.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReferencedTableName", OleDbType.VarWChar, 255, ReferencedTableName));
			command.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReferencedColumn", OleDbType.VarWChar, 255, ReferencedColumn));
			// These parameters carry the method's argument values instead of column bindings. All
			// eight filters are always sent, with Order as an integer and the rest as strings of
			// size 255.
			command.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Order", OleDbType.Integer, Order));

			// Returns only the number of rows this procedure returns.
			return LoadFromCommand(dataSetFill, command);
		}


		#endregion
  
	}
}

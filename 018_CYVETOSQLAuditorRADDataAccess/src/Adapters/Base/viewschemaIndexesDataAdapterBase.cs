using System;
using System.Data;
using System.Data.OleDb;
using System.Data.SqlTypes;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
	/// <summary>
	/// Represents an auto generated base class DataAccessObject for the viewschemaIndexes DataAccessObject
	/// </summary>
	public abstract class viewschemaIndexesDataAdapterBase : DataAccessObject
	{

		#region Constructors

		/// <summary>
		/// The viewschemaIndexesDataAdapterBase Constructor which sets the database connection within this Data Adapter
		/// </summary>
		/// <param name="dbconnection"></param>
		protected viewschemaIndexesDataAdapterBase(DatabaseConnection dbconnection) : this()
		{
			// Binds this adapter to the caller's connection and transaction. The parameterless
			// constructor runs first and sets the command names and table mapping.
			UseConnectionAndTransaction(dbconnection);
		}

		#endregion

		#region Command definitions
		/// <summary>
		/// The SelectByObjectTypeAndObjectOwnerAndObjectNameAndNameAndColumnName command name.
		/// </summary>
		protected string SelectByObjectTypeAndObjectOwnerAndObjectNameAndNameAndColumnNameCommandName = "gp_viewschemaIndexes_SelectByObjectTypeAndObjectOwnerAndObjectNameAndNameAndColumnName";
		#endregion

		#region Constructor
		/// <summary>
		/// Initializes a new instance of the <see cref="viewschemaIndexesDataAdapterBase"/> class.
		/// </summary>
		public viewschemaIndexesDataAdapterBase() : base()
		{
			// These procedure names are read by Update and Fill. They must stay in step with the
			// database.
			InsertCommandName = "gp_viewschemaIndexes_Insert";
			UpdateCommandName = "gp_viewschemaIndexes_Update";
			DeleteCommandName = "gp_viewschemaIndexes_Delete";
			SelectAllCommandName = "gp_viewschemaIndexes_SelectAll";
			
			// Maps the result table "Table" to this view name, so fills and updates share one
			// DataTable.
			Adapter.TableMappings.Add("Table", "viewschemaIndexes");
		}
		#endregion

		#region DataObjectFactory

		/// <summary>
		/// Overrides the DataObjectFactory factory to return the correct data object factory for this data provider.
		/// </summary>
		/// <returns>DatabaseAccessObjectFactory for creating data access commands.</returns>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}
		#endregion

		#region Command Parameter Definitions

		/// <summary>
		/// Adds the insert command parameters.
		/// </summary>
		/// <param name="insertCommand">The insert command.</param>
		protected override void AddInsertCommandParameters(IDbCommand insertCommand)
		{
			//First add the parameters from the base object...
			base.AddInsertCommandParameters(insertCommand);

				
			// The five string fields ObjectType, ObjectOwner, ObjectName, Name and ColumnName make
			// up the key, each 255 characters wide. Every other field is data. Parameters are
			// bound by position, so the order must match the procedure.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectType", "ObjectType", OleDbType.VarWChar, 255));		
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectOwner", "ObjectOwner", OleDbType.VarWChar, 255));		
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectName", "ObjectName", OleDbType.VarWChar, 255));		
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 255));		
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ColumnName", "ColumnName", OleDbType.VarWChar, 255));		
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Size", "Size", OleDbType.Integer));		
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@FillFactor", "FillFactor", OleDbType.Integer));		
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@IsOnComputed", "IsOnComputed", OleDbType.Boolean));		
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@NoRecompute", "NoRecompute", OleDbType.Boolean));		
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Clustered", "Clustered", OleDbType.Boolean));		
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@PrimaryKey", "PrimaryKey", OleDbType.Boolean));		
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@UniqueIndex", "UniqueIndex", OleDbType.Boolean));		
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@UniqueConstraint", "UniqueConstraint", OleDbType.Boolean));		
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Pad", "Pad", OleDbType.Boolean));		
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Ignoredup", "Ignoredup", OleDbType.Boolean));		
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Order", "Order", OleDbType.Boolean));		
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ColumnOrder", "ColumnOrder", OleDbType.Integer));		
			// FileGroup is limited to 128 characters.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@FileGroup", "FileGroup", OleDbType.VarWChar, 128));		
			// SQLScript has no size given, so its length depends on the factory and the provider.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@SQLScript", "SQLScript", OleDbType.VarWChar));		
		}

		/// <summary>
		/// Adds the update command parameters.
		/// </summary>
		/// <param name="updateCommand">The update command.</param>
		protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
		{
			//First add the parameters from the base object...
			base.AddUpdateCommandParameters(updateCommand);

				
			// Each of the five key fields is sent twice. The Original value finds the existing row
			// and the current value sets its new contents, so key fields can be changed. Fields
			// that are not part of the key are sent with their current value only.
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectTypeOriginal", "ObjectType", OleDbType.VarWChar, 255, DataRowVersion.Original));		
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectType", "ObjectType", OleDbType.VarWChar, 255));		
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectOwnerOriginal", "ObjectOwner", OleDbType.VarWChar, 255, DataRowVersion.Original));		
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectOwner", "ObjectOwner", OleDbType.VarWChar, 255));		
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectNameOriginal", "ObjectName", OleDbType.VarWChar, 255, DataRowVersion.Original));		
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectName", "ObjectName", OleDbType.VarWChar, 255));		
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@NameOriginal", "Name", OleDbType.VarWChar, 255, DataRowVersion.Original));		
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 255));		
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ColumnNameOriginal", "ColumnName", OleDbType.VarWChar, 255, DataRowVersion.Original));		
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ColumnName", "ColumnName", OleDbType.VarWChar, 255));		
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Size", "Size", OleDbType.Integer));		
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@FillFactor", "FillFactor", OleDbType.Integer));		
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@IsOnComputed", "IsOnComputed", OleDbType.Boolean));		
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@NoRecompute", "NoRecompute", OleDbType.Boolean));		
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Clustered", "Clustered", OleDbType.Boolean));		
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@PrimaryKey", "PrimaryKey", OleDbType.Boolean));		
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@UniqueIndex", "UniqueIndex", OleDbType.Boolean));		
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@UniqueConstraint", "UniqueConstraint", OleDbType.Boolean));		
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Pad", "Pad", OleDbType.Boolean));		
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Ignoredup", "Ignoredup", OleDbType.Boolean));		
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Order", "Order", OleDbType.Boolean));		
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ColumnOrder", "ColumnOrder", OleDbType.Integer));		
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@FileGroup", "FileGroup", OleDbType.VarWChar, 128));		
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@SQLScript", "SQLScript", OleDbType.VarWChar));		
		}

		/// <summary>
		/// Adds the delete command parameters.
		/// </summary>
		/// <param name="deleteCommand">The delete command.</param>
		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
		{
			//First add the parameters from the base object...
			base.AddDeleteCommandParameters(deleteCommand);
			
			// Delete matches on all five key fields. Leaving any one out would change which rows
			// are removed.
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectType", "ObjectType", OleDbType.VarWChar, 255));		
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectOwner", "ObjectOwner", OleDbType.VarWChar, 255));		
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectName", "ObjectName", OleDbType.VarWChar, 255));		
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 255));		
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ColumnName", "ColumnName", OleDbType.VarWChar, 255));		
		}

		#endregion


		#region Overriden Update
		/// <summary>
		/// Updates the database based on changes made to a specific DataSet.
		/// </summary>
		/// <param name="dataSetUpdate">The DataSet instance containing the updated row values.</param>
		/// <returns>The number of rows changed in the DataSet (inserted, updated or deleted).</returns>
		public override int Update(DataSet dataSetUpdate)
		{
			int baseResult = base.Update(dataSetUpdate);
			
			// Make sure that the standard commands are generated.
			if (AdapterCommands.InsertCommand == null)
			{
				// The commands are built lazily on the first Update, with the connection already
				// open, and then cached for later calls.
				DbConnection.Open();

				// Insert
				IDbCommand insertCmd = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				insertCmd.CommandText = InsertCommandName; 
				// FirstReturnedRecord copies the first row the procedure returns back into the
				// DataRow that was saved.
				insertCmd.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddInsertCommandParameters(insertCmd);
				AdapterCommands.InsertCommand = insertCmd;

				// Update
				IDbCommand updateCmd = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				updateCmd.CommandText = UpdateCommandName; 
				updateCmd.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddUpdateCommandParameters(updateCmd);
				AdapterCommands.UpdateCommand = updateCmd;

				// Delete
				IDbCommand deleteCmd = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				deleteCmd.CommandText = DeleteCommandName; 
				AddDeleteCommandParameters(deleteCmd);
				AdapterCommands.DeleteCommand = deleteCmd;
			}
			else
			{
				//Make sure we change the connection object on the commands because the transaction have changed on this class.
				DbConnection.Open();
				// The cached commands are pointed again at the current connection and transaction,
				// so each Update takes part in the caller's transaction.
				AdapterCommands.InsertCommand.Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.InsertCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
				AdapterCommands.UpdateCommand.Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.UpdateCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
				AdapterCommands.DeleteCommand.Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.DeleteCommand.Transaction = (IDbTransaction)DbConnection.Transaction;	
			}

			// The connection is closed in finally whether or not Adapter.Update throws. The return
			// value is the sum of the base count and the adapter's count.
			try
			{
				return baseResult + Adapter.Update(dataSetUpdate);
			}
			finally
			{
				// close the connection
				DbConnection.Close();
			}	
		}

		#endregion


		#region Fill

		/// <summary>
		/// Updates the DataSet with records by calling an auto generated select all stored procedure.
		/// </summary>
		/// <param name="dataSetFill">The DataSet to fill.</param>
		/// <returns>The number of rows affected in the DataSet after the fill operation.</returns>
		public override int Fill(DataSet dataSetFill)
		{
			int baseResult = base.Fill(dataSetFill);
			// The select-all command is created fresh on each call with the current connection.
			IDbCommand selectAllCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			selectAllCommand.CommandText = SelectAllCommandName; 
				
			return (baseResult + LoadFromCommand(dataSetFill, selectAllCommand));
		}

		/// <summary>
		/// Fill a DataSet with data from a data source using the results from a SELECT sql statement constructed by the Query argument.
		/// </summary>
		/// <param name="dataSetFill">A DataSet to fill.</param>
		/// <param name="queryDefinition">A query definition object which is used to construct a WHERE, ORDER BY and if DISTINCT rows are required. A SQL SELECT statement is created using these values.</param>
		/// <returns>The number of rows affected in the DataSet.</returns>
		public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			if (queryDefinition == null) throw new ArgumentNullException("queryDefinition");
			
			IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.Text);
			// An empty TableName falls back to this view name before the SELECT is built.
			if (queryDefinition.TableName.Length == 0) queryDefinition.TableName = "viewschemaIndexes";
			queryDefinition.BuildCommand(selectCommand);
			return LoadFromCommand(dataSetFill, selectCommand);		
		}

		#endregion

		#region Fill Data Methods By Constraints


		 /// <summary>
        /// Fill a Dataset based on constraints exactly matching defined in the ByObjectTypeAndObjectOwnerAndObjectNameAndNameAndColumnName search field definition
        /// </summary>
		/// <param name="dataSetFill">A DataSet to fill.</param>
		/// <param name="ObjectType">A string containing 255 characters representing the ObjectType to search with.</param>
		/// <param name="ObjectOwner">A string containing 255 characters representing the ObjectOwner to search with.</param>
		/// <param name="ObjectName">A string containing 255 characters representing the ObjectName to search with.</param>
		/// <param name="Name">A string containing 255 characters representing the Name to search with.</param>
		/// <param name="ColumnName">A string containing 255 characters representing the ColumnName to search with.</param>
        public int FillByObjectTypeAndObjectOwnerAndObjectNameAndNameAndColumnName (DataSet dataSetFill,string ObjectType,string ObjectOwner,string ObjectName,string Name,string ColumnName)
        {
	        IDbCommand loadCommand = DataObjectFactory.CreateCommand(DbConnection , CommandType.StoredProcedure);
	        loadCommand.CommandText = SelectByObjectTypeAndObjectOwnerAndObjectNameAndNameAndColumnNameCommandName;
				// All five key values are passed at 255 characters, the width of the columns. The
				// procedure matches on all five together.
				loadCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectType",OleDbType.VarWChar, 255 ,ObjectType));
				loadCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectOwner",OleDbType.VarWChar, 255 ,ObjectOwner));
				loadCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectName",OleDbType.VarWChar, 255 ,ObjectName));
				loadCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name",OleDbType.VarWChar, 255 ,Name));
				loadCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ColumnName",OleDbType.VarWChar, 255 ,ColumnName));
        return LoadFromCommand(dataSetFill, loadCommand);

        }	
		#endregion
	}
}

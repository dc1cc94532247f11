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
	/// Represents an auto generated base class DataAccessObject for the viewtblOptionNamingConventions DataAccessObject
	/// </summary>
	public abstract class viewtblOptionNamingConventionsDataAdapterBase : DataAccessObject
	{

		#region Constructors

		/// <summary>
		/// The viewtblOptionNamingConventionsDataAdapterBase Constructor which sets the database connection within this Data Adapter
		/// </summary>
		/// <param name="dbconnection"></param>
		protected viewtblOptionNamingConventionsDataAdapterBase(DatabaseConnection dbconnection) : this()
		{
			// Binds this adapter to the caller's connection and transaction. The parameterless
			// constructor runs first, so the command names and table mapping are already set when
			// the connection is attached.
			UseConnectionAndTransaction(dbconnection);
		}

		#endregion

		#region Command definitions
		/// <summary>
		/// The SelectByPrefixID command name.
		/// </summary>
		protected string SelectByPrefixIDCommandName = "gp_viewtblOptionNamingConventions_SelectByPrefixID";
		#endregion

		#region Constructor
		/// <summary>
		/// Initializes a new instance of the <see cref="viewtblOptionNamingConventionsDataAdapterBase"/> class.
		/// </summary>
		public viewtblOptionNamingConventionsDataAdapterBase() : base()
		{
			// These procedure names are read later by Update and Fill. If a procedure is renamed,
			// these strings must change with it.
			InsertCommandName = "gp_viewtblOptionNamingConventions_Insert";
			UpdateCommandName = "gp_viewtblOptionNamingConventions_Update";
			DeleteCommandName = "gp_viewtblOptionNamingConventions_Delete";
			SelectAllCommandName = "gp_viewtblOptionNamingConventions_SelectAll";
			
			// The unnamed result table "Table" is mapped to this name, so fills and updates use
			// the same DataTable in the DataSet.
			Adapter.TableMappings.Add("Table", "viewtblOptionNamingConventions");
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

				
			// Sizes match the column widths. PrefixID and PrefixDefaultValue take 10 characters,
			// ObjectType 16, Description 25 and PrefixValue 255. The parameter order must follow
			// the order the insert procedure expects.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@PrefixID", "PrefixID", OleDbType.VarWChar, 10));		
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectType", "ObjectType", OleDbType.VarWChar, 16));		
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Description", "Description", OleDbType.VarWChar, 25));		
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@PrefixValue", "PrefixValue", OleDbType.VarWChar, 255));		
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@PrefixDefaultValue", "PrefixDefaultValue", OleDbType.VarWChar, 10));		
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@OrderByIndex", "OrderByIndex", OleDbType.Integer));		
		}

		/// <summary>
		/// Adds the update command parameters.
		/// </summary>
		/// <param name="updateCommand">The update command.</param>
		protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
		{
			//First add the parameters from the base object...
			base.AddUpdateCommandParameters(updateCommand);

				
			// The Original version carries the key as it was loaded, so the procedure can find the
			// row even when PrefixID itself was edited. The second parameter carries the new
			// value.
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@PrefixIDOriginal", "PrefixID", OleDbType.VarWChar, 10, DataRowVersion.Original));		
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@PrefixID", "PrefixID", OleDbType.VarWChar, 10));		
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectType", "ObjectType", OleDbType.VarWChar, 16));		
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Description", "Description", OleDbType.VarWChar, 25));		
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@PrefixValue", "PrefixValue", OleDbType.VarWChar, 255));		
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@PrefixDefaultValue", "PrefixDefaultValue", OleDbType.VarWChar, 10));		
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@OrderByIndex", "OrderByIndex", OleDbType.Integer));		
		}

		/// <summary>
		/// Adds the delete command parameters.
		/// </summary>
		/// <param name="deleteCommand">The delete command.</param>
		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
		{
			//First add the parameters from the base object...
			base.AddDeleteCommandParameters(deleteCommand);
			
			// PrefixID is the only key sent to delete, so it must identify exactly one row.
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@PrefixID", "PrefixID", OleDbType.VarWChar, 10));		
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
				// The commands are built lazily on the first Update and then reused. The
				// connection is opened before they are created, so they pick up the current
				// connection and transaction.
				DbConnection.Open();

				// Insert
				IDbCommand insertCmd = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				insertCmd.CommandText = InsertCommandName; 
				// FirstReturnedRecord copies the first row the procedure returns back into the
				// DataRow, so values generated on the server show up in the DataSet.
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
				// The commands are cached, so they are pointed again at the connection and
				// transaction currently held. Without this, a later Update would run outside the
				// caller's transaction.
				AdapterCommands.InsertCommand.Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.InsertCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
				AdapterCommands.UpdateCommand.Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.UpdateCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
				AdapterCommands.DeleteCommand.Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.DeleteCommand.Transaction = (IDbTransaction)DbConnection.Transaction;	
			}

			// The connection is closed even if Adapter.Update throws. The base result is added to
			// the adapter's row count for the total returned.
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
			// The select-all command is built fresh on each call, so it always uses the current
			// connection and transaction.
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
			// An empty TableName falls back to this view. A name the caller gives is kept.
			if (queryDefinition.TableName.Length == 0) queryDefinition.TableName = "viewtblOptionNamingConventions";
			queryDefinition.BuildCommand(selectCommand);
			return LoadFromCommand(dataSetFill, selectCommand);		
		}

		#endregion

		#region Fill Data Methods By Constraints


		 /// <summary>
        /// Fill a Dataset based on constraints exactly matching defined in the ByPrefixID search field definition
        /// </summary>
		/// <param name="dataSetFill">A DataSet to fill.</param>
		/// <param name="PrefixID">A string containing 10 characters representing the PrefixID to search with.</param>
        public int FillByPrefixID (DataSet dataSetFill,string PrefixID)
        {
	        IDbCommand loadCommand = DataObjectFactory.CreateCommand(DbConnection , CommandType.StoredProcedure);
	        loadCommand.CommandText = SelectByPrefixIDCommandName;
				// PrefixID is bound at 10 characters, the width of the column.
				loadCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@PrefixID",OleDbType.VarWChar, 10 ,PrefixID));
        return LoadFromCommand(dataSetFill, loadCommand);

        }	
		#endregion
	}
}

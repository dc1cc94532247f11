using System;
using System.Data;
using System.Data.OleDb;
using CYVETO.SQLAuditor.RAD.Common;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
	/// <DataAdapter>
	///		schemaTablesDataAdapter offers basic services for Persisting and fetching the schemaTables table, contained
	///		in the AuditorDB database.
	/// </DataAdapter>
	public abstract class schemaTablesDataAdapterBase : DataAccessObject
	{
		#region Constructors
		
        /// <summary>
        /// Creates a new schemaTablesDataAdapterBase using the specified database connection.
        /// </summary>
		protected schemaTablesDataAdapterBase(DatabaseConnection dbconnection):this()
		{
			UseConnectionAndTransaction(dbconnection);
		}

        protected string SelectByOwnerAndNameCommandName = "gp_schemaTables_SelectByOwnerAndName";

		/// <summary>
        /// Creates a new schemaTablesDataAdapterBase
        /// </summary>
        public schemaTablesDataAdapterBase() : base()
		{
			InsertCommandName = "gp_schemaTables_Insert";
			UpdateCommandName = "gp_schemaTables_Update";
			DeleteCommandName = "gp_schemaTables_Delete";
			SelectAllCommandName = "gp_schemaTables_SelectAll";

			// Fill results land in a DataTable named "schemaTables".
			Adapter.TableMappings.Add("Table", "schemaTables");
		}
		#endregion

		#region DataObjectFactory implementation

		/// <summary>
		/// This method creates a DatabaseAccessObjectFactory for the selected Data Source.
		/// </summary>
		/// <returns>DatabaseAccessObjectFactory</returns>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory() 
		{
			return CommonFactory.CreateDataObjectFactory();
		}

		#endregion
		#region Insert Methods

        /// <summary>
        /// Initializes the insertCommand with parameters, ready for execution.
        /// </summary>
        /// <param name="insertCommand">The command to add parameters to</param>
		protected override void AddInsertCommandParameters(IDbCommand insertCommand)
		{
            // Call the base Insert Commands (which populates common audit fields)
            base.AddInsertCommandParameters(insertCommand);

            insertCommand.Parameters.Add
                (DataObjectFactory.CreateCommandParameter("@Owner", "Owner", OleDbType.VarWChar,255));//0);
            insertCommand.Parameters.Add
                (DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar,255));//1);
            insertCommand.Parameters.Add
                (DataObjectFactory.CreateCommandParameter("@ID", "ID", OleDbType.Integer));//2);
            insertCommand.Parameters.Add
                (DataObjectFactory.CreateCommandParameter("@CreateDate", "CreateDate", OleDbType.DBTimeStamp));//3);
            insertCommand.Parameters.Add
                (DataObjectFactory.CreateCommandParameter("@DataSpaceUsed", "DataSpaceUsed", OleDbType.Integer));//4);
            insertCommand.Parameters.Add
                (DataObjectFactory.CreateCommandParameter("@Rows", "Rows", OleDbType.Integer));//5);
            insertCommand.Parameters.Add
                (DataObjectFactory.CreateCommandParameter("@SQLScript", "SQLScript", OleDbType.VarWChar));//6);
        }

        #endregion
		#region Update Methods
		
		/// <summary>
        /// Initializes the updateCommand with parameters, ready for execution.
        /// </summary>
		/// <param name="updateCommand">The command to add parameters to</param>
		protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
		{
            // Call the base Update Commands (which populates common audit fields)
            base.AddUpdateCommandParameters(updateCommand);

            // Owner and Name form the key, so their original values find the row while the new
            // ones are written; renaming a table therefore works as an update.
            updateCommand.Parameters.Add
                (DataObjectFactory.CreateCommandParameter("@OwnerOriginal", "Owner", OleDbType.VarWChar,255, DataRowVersion.Original));//2);
            updateCommand.Parameters.Add
                (DataObjectFactory.CreateCommandParameter("@Owner", "Owner", OleDbType.VarWChar,255));//3);
            updateCommand.Parameters.Add
                (DataObjectFactory.CreateCommandParameter("@NameOriginal", "Name", OleDbType.VarWChar,255, DataRowVersion.Original));//4);
            updateCommand.Parameters.Add
                (DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar,255));//5);
            // ID is a plain column here with no identity read-back, unlike
            // tblOptionStandardDescriptions.
            updateCommand.Parameters.Add
                (DataObjectFactory.CreateCommandParameter("@ID", "ID", OleDbType.Integer));//6);
            updateCommand.Parameters.Add
                (DataObjectFactory.CreateCommandParameter("@CreateDate", "CreateDate", OleDbType.DBTimeStamp));//7);
            updateCommand.Parameters.Add
                (DataObjectFactory.CreateCommandParameter("@DataSpaceUsed", "DataSpaceUsed", OleDbType.Integer));//8);
            updateCommand.Parameters.Add
                (DataObjectFactory.CreateCommandParameter("@Rows", "Rows", OleDbType.Integer));//9);
            updateCommand.Parameters.Add
                (DataObjectFactory.CreateCommandParameter("@SQLScript", "SQLScript", OleDbType.VarWChar));//10);
		}
		#endregion
		#region Delete Methods

        /// <summary>
        /// Initializes the deleteCommand with parameters, ready for execution.
        /// </summary>
        /// <param name="deleteCommand">The command to add parameters to</param>
		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
		{
            // Call the base Delete Commands (which populates common audit fields)
            base.AddDeleteCommandParameters(deleteCommand);	
			
            // Deletes match on the current Owner and Name, which for a deleted row are its last
            // values.
            deleteCommand.Parameters.Add
                 (DataObjectFactory.CreateCommandParameter("@Owner", "Owner", OleDbType.VarWChar,255));//0);
            deleteCommand.Parameters.Add
                 (DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar,255));//1);
		}
		#endregion
		#region Update Methods

        /// <summary>
		/// UpdateDataSet updates the specified DataSet/DataTable to DataBase.
		/// </summary>
		/// <param name="dataSetUpdate">Update this DataSet</param>
		public override int Update(DataSet dataSetUpdate)
		{
            // Call the base adapter update (Handles datetime and createdby fields)
            int baseRowsAffected = base.Update(dataSetUpdate);

			// Built once on first update and then reused; later calls only rebind the connection
			// and transaction.
			if( AdapterCommands.InsertCommand == null )
			{
                // Open Connection before Initializing The commands
                 DbConnection.Open();

                #region InsertCommand

                IDbCommand insertCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				insertCommand.CommandText = InsertCommandName;
                insertCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
                AddInsertCommandParameters(insertCommand);
                AdapterCommands.InsertCommand = insertCommand;

                #endregion
                #region UpdateCommand

                IDbCommand updateCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
                updateCommand.CommandText = UpdateCommandName;
                updateCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
                AddUpdateCommandParameters(updateCommand);
                AdapterCommands.UpdateCommand = updateCommand;

                #endregion
                #region DeleteCommand

                IDbCommand deleteCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
                deleteCommand.CommandText = DeleteCommandName;
                AddDeleteCommandParameters(deleteCommand);
                AdapterCommands.DeleteCommand = deleteCommand;

                #endregion
            }
            else
			{
                DbConnection.Open();
				// Make sure the connection and transaction is shared by the update Commands
                AdapterCommands.InsertCommand.Connection    = (IDbConnection) DbConnection.Connection;
                AdapterCommands.InsertCommand.Transaction   = (IDbTransaction)DbConnection.Transaction;

                AdapterCommands.UpdateCommand.Connection    = (IDbConnection)DbConnection.Connection;
                AdapterCommands.UpdateCommand.Transaction   = (IDbTransaction)DbConnection.Transaction;

                AdapterCommands.DeleteCommand.Connection    = (IDbConnection)DbConnection.Connection;
                AdapterCommands.DeleteCommand.Transaction   = (IDbTransaction)DbConnection.Transaction;
			}

			try
			{
				// The connection is closed even on failure, so a shared transaction must survive
				// the connection's Close for callers to commit later.
				return baseRowsAffected + Adapter.Update(dataSetUpdate);
			}
			finally
			{
				 DbConnection.Close();
			}
		}
		#endregion

		#region Select Methods
		
		/// <summary>
		/// FillAll fills the specified DataSet/DataTable with the entire content of 
		/// schemaTables table in AuditorDB DB.
		/// </summary>
		/// <param name="dataSetFill">Fill this DataSet</param>
		public override int Fill(DataSet dataSetFill)
		{
            // The base and stored-procedure row counts are summed.
            int inheritFillRows = base.Fill(dataSetFill);

			IDbCommand cmd = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			cmd.CommandText = SelectAllCommandName;

			return inheritFillRows + LoadFromCommand(dataSetFill, cmd);
		}

        /// <summary>
        /// FillByQuery fills the specified DataSet/DataTable with the resultset from a query definition.
        /// </summary>
        /// <param name="dataSetFill">Fill this DataSet</param>
        /// <param name="queryDefinition">The QueryDefinition used to fill the dataset.</param>
        public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			if( queryDefinition == null )
				throw new ArgumentNullException("queryDefinition");

			IDbCommand cmd = DataObjectFactory.CreateCommand(DbConnection, CommandType.Text);
			// Defaults to the view, not the table, so queries see the view's columns.
			if (queryDefinition.TableName.Length == 0)
				queryDefinition.TableName = "viewschemaTables";
				
			queryDefinition.BuildCommand(cmd);

			return LoadFromCommand(dataSetFill, cmd);
		}

        /// <summary>
        /// Fills a DataSet with the row that has the given Owner and Name.
		/// </summary>
        /// <param name="dataSetFill">The DataSet to fill with data</param>
        /// <param name="Owner">Owner</param>
        /// <param name="Name">Name</param>
        public int FillByOwnerAndName
             (DataSet dataSetFill, string Owner,
            string Name)
		{
            IDbCommand cmd = DataObjectFactory.CreateCommand(
                DbConnection, 
                CommandType.StoredProcedure);
			
            cmd.CommandText = SelectByOwnerAndNameCommandName;
            // Values longer than 255 characters are cut or rejected by the provider before
            // reaching the procedure.
            cmd.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Owner",	OleDbType.VarWChar,	255,	Owner));
			cmd.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name",	OleDbType.VarWChar,	255,	Name));

			return LoadFromCommand(dataSetFill, cmd);
		}
		#endregion
	}
}

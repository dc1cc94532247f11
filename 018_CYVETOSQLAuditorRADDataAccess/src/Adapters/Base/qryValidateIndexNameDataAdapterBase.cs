using System;
using System.Data;
using System.Data.OleDb;
using CYVETO.SQLAuditor.RAD.Common;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
	/// <DataAdapter>
	///		qryValidateIndexNameDataAdapter offers basic services for Persisting and fetching the qryValidateIndexName table, contained
	///		in the AuditorDB database.
	/// </DataAdapter>
	public abstract class qryValidateIndexNameDataAdapterBase : DataAccessObject
	{
		#region Constructors
		
        /// <summary>
        /// Creates a new qryValidateIndexNameDataAdapterBase using the specified database connection.
        /// </summary>
		protected qryValidateIndexNameDataAdapterBase(DatabaseConnection dbconnection):this()
		{
			UseConnectionAndTransaction(dbconnection);
		}

        protected string SelectByCommandName = "gp_qryValidateIndexName_SelectBy";

		/// <summary>
        /// Creates a new qryValidateIndexNameDataAdapterBase
        /// </summary>
        public qryValidateIndexNameDataAdapterBase() : base()
		{
			InsertCommandName = "gp_qryValidateIndexName_Insert";
			UpdateCommandName = "gp_qryValidateIndexName_Update";
			DeleteCommandName = "gp_qryValidateIndexName_Delete";
			SelectAllCommandName = "gp_qryValidateIndexName_SelectAll";

			// Rows land in a DataTable named "qryValidateIndexName", the same as the default query
			// source.
			Adapter.TableMappings.Add("Table", "qryValidateIndexName");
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

            // Name and Summary are both capped at 255 characters.
            insertCommand.Parameters.Add
                (DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar,255));//0);
            insertCommand.Parameters.Add
                (DataObjectFactory.CreateCommandParameter("@Summary", "Summary", OleDbType.VarWChar,255));//1);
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

            // No original-version parameters, so the update procedure matches rows by the current
            // Name.
            updateCommand.Parameters.Add
                (DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar,255));//2);
            updateCommand.Parameters.Add
                (DataObjectFactory.CreateCommandParameter("@Summary", "Summary", OleDbType.VarWChar,255));//3);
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

			// Commands are made once per instance; the shared Instance keeps them for the process
			// lifetime.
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
		/// qryValidateIndexName table in AuditorDB DB.
		/// </summary>
		/// <param name="dataSetFill">Fill this DataSet</param>
		public override int Fill(DataSet dataSetFill)
		{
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
			// Unlike the other adapters, the default source has no "view" prefix.
			if (queryDefinition.TableName.Length == 0)
				queryDefinition.TableName = "qryValidateIndexName";
				
			queryDefinition.BuildCommand(cmd);

			return LoadFromCommand(dataSetFill, cmd);
		}
		#endregion
	}
}

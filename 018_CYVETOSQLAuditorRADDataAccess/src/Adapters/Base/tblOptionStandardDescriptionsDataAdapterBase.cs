using System;
using System.Data;
using System.Data.OleDb;
using CYVETO.SQLAuditor.RAD.Common;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
	/// <DataAdapter>
	///		tblOptionStandardDescriptionsDataAdapter offers basic services for Persisting and fetching the tblOptionStandardDescriptions table, contained
	///		in the AuditorDB database.
	/// </DataAdapter>
	public abstract class tblOptionStandardDescriptionsDataAdapterBase : DataAccessObject
	{
		#region Constructors
		
        /// <summary>
        /// Creates a new tblOptionStandardDescriptionsDataAdapterBase using the specified database connection.
        /// </summary>
		protected tblOptionStandardDescriptionsDataAdapterBase(DatabaseConnection dbconnection):this()
		{
			UseConnectionAndTransaction(dbconnection);
		}

        protected string SelectByIDCommandName = "gp_tblOptionStandardDescriptions_SelectByID";

		/// <summary>
        /// Creates a new tblOptionStandardDescriptionsDataAdapterBase
        /// </summary>
        public tblOptionStandardDescriptionsDataAdapterBase() : base()
		{
			InsertCommandName = "gp_tblOptionStandardDescriptions_Insert";
			UpdateCommandName = "gp_tblOptionStandardDescriptions_Update";
			DeleteCommandName = "gp_tblOptionStandardDescriptions_Delete";
			SelectAllCommandName = "gp_tblOptionStandardDescriptions_SelectAll";

			Adapter.TableMappings.Add("Table", "tblOptionStandardDescriptions");
            // The identity query is plain text, not a stored procedure, and is reused for every
            // inserted row.
            m_GetIdentityCommand = DataObjectFactory.CreateCommand(CommandType.Text);
            // @@IDENTITY returns the last identity made on the connection in any scope, so a
            // trigger that inserts into another identity table would make it return that table's
            // value instead.
            m_GetIdentityCommand.CommandText = "SELECT @@IDENTITY";

            // Subscribed per instance; each handler uses its own instance's command below.
            RowUpdated += new RowUpdatedEventHandler(Adapter_RowUpdated);
		}
		#endregion

		#region Insert Identity Method

        /// <summary>
        /// One per instance; each use repoints its Connection to the insert's connection.
        /// </summary>
        private IDbCommand m_GetIdentityCommand;

        private void Adapter_RowUpdated(object sender, System.Data.Common.RowUpdatedEventArgs e)
        {
            // Only a successful insert gets the new key; updates, deletes and rows that errored or
            // were skipped are left alone.
            if (e.Status == UpdateStatus.Continue && e.StatementType == StatementType.Insert)
            {
                // Must run on the insert's own connection, since @@IDENTITY is per connection, and
                // in the insert's transaction so the provider accepts the command.
                m_GetIdentityCommand.Connection = e.Command.Connection;
                m_GetIdentityCommand.Transaction = e.Command.Transaction;
                // Goes through ToString and int.Parse, so a DBNull result (no identity made yet)
                // becomes an empty string and throws FormatException; a value above Int32.MaxValue
                // throws OverflowException.
                e.Row["ID"] = int.Parse(m_GetIdentityCommand.ExecuteScalar().ToString());
                // Marks the row unchanged so the new ID counts as its original value; without it
                // the next update would send the old ID as @IDOriginal.
                e.Row.AcceptChanges();
            }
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

            // Parameter order follows the base parameters and should match the procedure's
            // parameter order; ID is sent even on insert although the handler above overwrites it
            // afterwards.
            insertCommand.Parameters.Add
                (DataObjectFactory.CreateCommandParameter("@ID", "ID", OleDbType.Integer));//0);
            insertCommand.Parameters.Add
                (DataObjectFactory.CreateCommandParameter("@StandardName", "StandardName", OleDbType.VarWChar,50));//1);
            // No size given, so the provider infers it from each value instead of capping it as
            // StandardName is capped at 50.
            insertCommand.Parameters.Add
                (DataObjectFactory.CreateCommandParameter("@Description", "Description", OleDbType.VarWChar));//2);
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

            // The original-version ID locates the row, so a changed key can still be updated; @ID
            // carries the new value.
            updateCommand.Parameters.Add
                (DataObjectFactory.CreateCommandParameter("@IDOriginal", "ID", OleDbType.Integer, DataRowVersion.Original));//2);
            updateCommand.Parameters.Add
                (DataObjectFactory.CreateCommandParameter("@ID", "ID", OleDbType.Integer));//3);
            updateCommand.Parameters.Add
                (DataObjectFactory.CreateCommandParameter("@StandardName", "StandardName", OleDbType.VarWChar,50));//4);
            updateCommand.Parameters.Add
                (DataObjectFactory.CreateCommandParameter("@Description", "Description", OleDbType.VarWChar));//5);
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
			
            // Rows are deleted by ID alone; no concurrency check on the other columns.
            deleteCommand.Parameters.Add
                 (DataObjectFactory.CreateCommandParameter("@ID", "ID", OleDbType.Integer));//0);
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

			// Commands are built once, lazily, on first update; later calls only rebind them to
			// the current connection and transaction.
			if( AdapterCommands.InsertCommand == null )
			{
                // Open Connection before Initializing The commands
                 DbConnection.Open();

                #region InsertCommand

                IDbCommand insertCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				insertCommand.CommandText = InsertCommandName;
                // The first row the procedure returns is copied back into the DataRow, so the
                // procedure can hand back server-set values.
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
                // Opened on both paths so the adapter runs on a live connection and the finally
                // block has something to close.
                DbConnection.Open();
				// Make sure the connection and transaction is shared by the update Commands
                AdapterCommands.InsertCommand.Connection    = (IDbConnection) DbConnection.Connection;
                // Rebinding matters when the adapter was given a shared DatabaseConnection whose
                // transaction may have changed since the commands were built.
                AdapterCommands.InsertCommand.Transaction   = (IDbTransaction)DbConnection.Transaction;

                AdapterCommands.UpdateCommand.Connection    = (IDbConnection)DbConnection.Connection;
                AdapterCommands.UpdateCommand.Transaction   = (IDbTransaction)DbConnection.Transaction;

                AdapterCommands.DeleteCommand.Connection    = (IDbConnection)DbConnection.Connection;
                AdapterCommands.DeleteCommand.Transaction   = (IDbTransaction)DbConnection.Transaction;
			}

			try
			{
				// The total is the base rows plus the rows this adapter changed; a failure still
				// reaches the finally and closes the connection.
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
		/// tblOptionStandardDescriptions table in AuditorDB DB.
		/// </summary>
		/// <param name="dataSetFill">Fill this DataSet</param>
		public override int Fill(DataSet dataSetFill)
		{
            // Rows filled by the base class are counted together with the stored procedure's rows,
            // so the total can exceed the table's row count if both load the same table.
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
			// The table name below is read straight away, so a null query would fail there with a
			// less clear error.
			if( queryDefinition == null )
				throw new ArgumentNullException("queryDefinition");

			IDbCommand cmd = DataObjectFactory.CreateCommand(DbConnection, CommandType.Text);
			// An empty TableName falls back to the view; a null TableName throws
			// NullReferenceException here rather than using the default.
			if (queryDefinition.TableName.Length == 0)
				queryDefinition.TableName = "viewtblOptionStandardDescriptions";
				
			queryDefinition.BuildCommand(cmd);

			return LoadFromCommand(dataSetFill, cmd);
		}

        /// <summary>
        /// Fills a DataSet with the row that has the given ID.
		/// </summary>
        /// <param name="dataSetFill">The DataSet to fill with data</param>
        /// <param name="ID">ID</param>
        public int FillByID
             (DataSet dataSetFill, int ID)
		{
            IDbCommand cmd = DataObjectFactory.CreateCommand(
                DbConnection, 
                CommandType.StoredProcedure);
			
            cmd.CommandText = SelectByIDCommandName;
            // The ID is passed by value, so 0 or a missing ID just returns no rows.
            cmd.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ID",	OleDbType.Integer,	ID));

			return LoadFromCommand(dataSetFill, cmd);
		}
		#endregion
	}
}

using System;
using System.Data;
using System.Data.OleDb;
using CYVETO.SQLAuditor.RAD.Common;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
	/// <DataAdapter>
	///		schemaDependantsDataAdapter offers basic services for Persisting and fetching the schemaDependants table, contained
	///		in the AuditorDB database.
	/// </DataAdapter>
	public abstract class schemaDependantsDataAdapterBase : DataAccessObject
	{
		#region Constructors
		
        /// <summary>
        /// Creates a new schemaDependantsDataAdapterBase using the specified database connection.
        /// </summary>
		protected schemaDependantsDataAdapterBase(DatabaseConnection dbconnection):this()
		{
			UseConnectionAndTransaction(dbconnection);
		}

        /// <summary>
        /// The procedure name ends in "SelectBy" with no key, and no method here uses it.
        /// </summary>
        protected string SelectByCommandName = "gp_schemaDependants_SelectBy";

		/// <summary>
        /// Creates a new schemaDependantsDataAdapterBase
        /// </summary>
        public schemaDependantsDataAdapterBase() : base()
		{
			InsertCommandName = "gp_schemaDependants_Insert";
			UpdateCommandName = "gp_schemaDependants_Update";
			DeleteCommandName = "gp_schemaDependants_Delete";
			SelectAllCommandName = "gp_schemaDependants_SelectAll";

			Adapter.TableMappings.Add("Table", "schemaDependants");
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
                (DataObjectFactory.CreateCommandParameter("@DepFor", "DepFor", OleDbType.VarWChar,255));//0);
            insertCommand.Parameters.Add
                (DataObjectFactory.CreateCommandParameter("@Owner", "Owner", OleDbType.VarWChar,255));//1);
            insertCommand.Parameters.Add
                (DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar,255));//2);
            insertCommand.Parameters.Add
                (DataObjectFactory.CreateCommandParameter("@Sequence", "Sequence", OleDbType.Integer));//3);
            insertCommand.Parameters.Add
                (DataObjectFactory.CreateCommandParameter("@ParentDep", "ParentDep", OleDbType.Boolean));//4);
            insertCommand.Parameters.Add
                (DataObjectFactory.CreateCommandParameter("@ObjectName", "ObjectName", OleDbType.VarWChar,255));//5);
            insertCommand.Parameters.Add
                (DataObjectFactory.CreateCommandParameter("@ObjectOwner", "ObjectOwner", OleDbType.VarWChar,255));//6);
            insertCommand.Parameters.Add
                (DataObjectFactory.CreateCommandParameter("@ObjectType", "ObjectType", OleDbType.Integer));//7);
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

            // Every column is sent by current value with no original-version key, so the procedure
            // has to find the row from these values; a row whose key columns changed may not
            // match.
            updateCommand.Parameters.Add
                (DataObjectFactory.CreateCommandParameter("@DepFor", "DepFor", OleDbType.VarWChar,255));
            updateCommand.Parameters.Add
                (DataObjectFactory.CreateCommandParameter("@Owner", "Owner", OleDbType.VarWChar,255));
            updateCommand.Parameters.Add
                (DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar,255));
            updateCommand.Parameters.Add
                (DataObjectFactory.CreateCommandParameter("@Sequence", "Sequence", OleDbType.Integer));
            updateCommand.Parameters.Add
                (DataObjectFactory.CreateCommandParameter("@ParentDep", "ParentDep", OleDbType.Boolean));
            updateCommand.Parameters.Add
                (DataObjectFactory.CreateCommandParameter("@ObjectName", "ObjectName", OleDbType.VarWChar,255));
            updateCommand.Parameters.Add
                (DataObjectFactory.CreateCommandParameter("@ObjectOwner", "ObjectOwner", OleDbType.VarWChar,255));
            updateCommand.Parameters.Add
                (DataObjectFactory.CreateCommandParameter("@ObjectType", "ObjectType", OleDbType.Integer));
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

			// Commands are built lazily on the first update and reused for the life of the
			// instance.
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
				// The base count is added to this adapter's count; the connection is closed
				// whether or not the update succeeds.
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
		/// schemaDependants table in AuditorDB DB.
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
			// An empty TableName falls back to viewschemaDependants.
			if (queryDefinition.TableName.Length == 0)
				queryDefinition.TableName = "viewschemaDependants";
				
			queryDefinition.BuildCommand(cmd);

			return LoadFromCommand(dataSetFill, cmd);
		}
		#endregion
	}
}

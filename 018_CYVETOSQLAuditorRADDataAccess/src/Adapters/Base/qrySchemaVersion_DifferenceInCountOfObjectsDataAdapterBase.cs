namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
    using System;
    using System.Data;
    using System.Data.OleDb;
    using global::RAD.AppFramework.QueryObjects;
    using global::RAD.AppFramework.Data;
    using CYVETO.SQLAuditor.RAD.Common;
    /// <summary>
    ///		Abstract base Data Adapter class for the qrySchemaVersion_DifferenceInCountOfObjects table.
    /// </summary>
    /// <remarks>
    ///		You can customize this DataAdapter by changing the SQL strings or pointing
    ///		to different stored procedures. This is the strongly typed version.
    /// </remarks>
    /// <example>C#
    ///		CYVETO.SQLAuditor.RAD.DataAccess.Adapters.qrySchemaVersion_DifferenceInCountOfObjectsDataAdapter adapter = 
    ///			new CYVETO.SQLAuditor.RAD.DataAccess.Adapters.qrySchemaVersion_DifferenceInCountOfObjectsDataAdapter();
    ///		CYVETO.SQLAuditor.RAD.DataAccess.DataSets.qrySchemaVersion_DifferenceInCountOfObjectsDataSet dataSet = 
    ///			new CYVETO.SQLAuditor.RAD.DataAccess.DataSets.qrySchemaVersion_DifferenceInCountOfObjectsDataSet();
    ///		adapter.Fill(dataSet);
    /// </example>
    public abstract class qrySchemaVersion_DifferenceInCountOfObjectsDataAdapterBase : global::RAD.AppFramework.Data.DataAccessObject
	{
        /// <summary>
        ///		The dbconnection parameter will ensure that this data adapter uses the AO's connection (reference to a shared connection).
        /// </summary>
        /// <param name="dbconnection"></param>
        protected qrySchemaVersion_DifferenceInCountOfObjectsDataAdapterBase(global::RAD.AppFramework.Data.DatabaseConnection dbconnection) : this()
        {
            // Fill and Update then run on the caller's connection and inside its transaction.
            this.UseConnectionAndTransaction (dbconnection);
        }

		/// <summary>
		/// Not used by any method in this class.
		/// </summary>
		protected string SelectByCommandName = "gp_qrySchemaVersion_DifferenceInCountOfObjects_SelectBy";

		/// <summary>
		///		Constructor for CSharp Data Adapter.
		/// </summary>
		public qrySchemaVersion_DifferenceInCountOfObjectsDataAdapterBase()
		{
			this.InsertCommandName = "gp_qrySchemaVersion_DifferenceInCountOfObjects_Insert";
			this.UpdateCommandName = "gp_qrySchemaVersion_DifferenceInCountOfObjects_Update";
			this.DeleteCommandName = "gp_qrySchemaVersion_DifferenceInCountOfObjects_Delete";
			this.SelectAllCommandName = "gp_qrySchemaVersion_DifferenceInCountOfObjects_SelectAll";

			// Maps the default result table name "Table" to the typed table so Fill fills it
			// instead of adding a new one.
			this.Adapter.TableMappings.Add("Table", "qrySchemaVersion_DifferenceInCountOfObjects");
		}

		/// <summary>
		///		Creates the <see cref="RAD.AppFramework.Data.DatabaseAccessObjectFactory"/> for the data adapter instance.
		/// </summary>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
            return CommonFactory.CreateDataObjectFactory();
		}		
		
		
		/// <summary>
		///		Override to assign base stored procedure parameters for Insert command.
		/// </summary>
		/// <param name="insertCommand"></param>
		protected override void AddInsertCommandParameters(IDbCommand insertCommand)
		{
			base.AddInsertCommandParameters(insertCommand);
			
			
			// Bound by source column name, so it must match the data set column.
			insertCommand.Parameters.Add(		
				DataObjectFactory.CreateCommandParameter(
					"@DifferenceInCountOfObjects", 
					"DifferenceInCountOfObjects", 
					OleDbType.Integer));
		
			

		}

		/// <summary>
		///		Override to assign base stored procedure parameters for Update command.
		/// </summary>
		/// <param name="updateCommand"></param>
		protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
		{
			base.AddUpdateCommandParameters(updateCommand);
			
			
			// There is no Original-version key parameter, so the update procedure gets only the
			// new value to find the row.
			updateCommand.Parameters.Add(		
				DataObjectFactory.CreateCommandParameter(
					"@DifferenceInCountOfObjects", 
					"DifferenceInCountOfObjects", 
					OleDbType.Integer));
		
			

		}
		
		/// <summary>
		///		Override to assign base stored procedure parameters for Delete command.
		/// </summary>
		/// <param name="deleteCommand"></param>
		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
		{
			// No parameters are added beyond the base ones, so the delete procedure receives
			// nothing from the row.
			base.AddDeleteCommandParameters(deleteCommand);
			
			

		}

		/// <summary>
		///		Updates a <see cref="CYVETO.SQLAuditor.RAD.DataAccess.DataSets.qrySchemaVersion_DifferenceInCountOfObjectsDataSet"/> using stored procedure mappings.
		/// </summary>
		/// <param name="dataSetUpdate">The <see cref="CYVETO.SQLAuditor.RAD.DataAccess.DataSets.qrySchemaVersion_DifferenceInCountOfObjectsDataSet"/> that will be updated.</param>
		/// <returns>Number of rows affected</returns>
		public override int Update(DataSet dataSetUpdate)
		{
			// The base count is added to the adapter's count in the return value.
			int result = base.Update(dataSetUpdate);

			// Commands are created once and cached; later calls only rebind connection and
			// transaction.
			if (this.AdapterCommands.InsertCommand == null)
			{
				// Insert Command
				//---------------
				this.DbConnection.Open();

				IDbCommand insertCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
				insertCommand.CommandText = this.InsertCommandName;
				insertCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				this.AddInsertCommandParameters(insertCommand);

				this.AdapterCommands.InsertCommand = insertCommand;

				// Update Command
				//---------------
				IDbCommand updateCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
				updateCommand.CommandText = this.UpdateCommandName;
				updateCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				this.AddUpdateCommandParameters(updateCommand);

				this.AdapterCommands.UpdateCommand = updateCommand;
				
				// Delete Command
				//---------------
				IDbCommand deleteCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
				deleteCommand.CommandText = this.DeleteCommandName;
				AddDeleteCommandParameters(deleteCommand);

				this.AdapterCommands.DeleteCommand = deleteCommand;
			}
			else
			{
				// The cached commands are rebound because the connection or transaction may have
				// changed since they were built.
				this.DbConnection.Open();
				this.AdapterCommands.InsertCommand.Connection = (IDbConnection)DbConnection.Connection;
				this.AdapterCommands.InsertCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
				this.AdapterCommands.UpdateCommand.Connection = (IDbConnection)DbConnection.Connection;
				this.AdapterCommands.UpdateCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
				this.AdapterCommands.DeleteCommand.Connection = (IDbConnection)DbConnection.Connection;
				this.AdapterCommands.DeleteCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
			}

			// Closing in finally releases the connection even when a procedure fails partway.
			try
			{
				return result + this.Adapter.Update(dataSetUpdate);
			}
			finally
			{
				this.DbConnection.Close();
			}
		
		}
		
		
		/// <summary>
		///		Fills a <see cref="CYVETO.SQLAuditor.RAD.DataAccess.DataSets.qrySchemaVersion_DifferenceInCountOfObjectsDataSet"/> using stored procedure mappings.
		/// </summary>
		/// <param name="dataSetFill">The DataSet that will be returned.</param>
		/// <returns>Number of rows affected</returns>
		public override int Fill(DataSet dataSetFill)
		{
			int result = base.Fill(dataSetFill);

			
			IDbCommand selectAllCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
			selectAllCommand.CommandText = this.SelectAllCommandName;
			

			
			return result + this.LoadFromCommand(dataSetFill, selectAllCommand);
			
		}

		/// <summary>
		///		Fills a <see cref="CYVETO.SQLAuditor.RAD.DataAccess.DataSets.qrySchemaVersion_DifferenceInCountOfObjectsDataSet"/> using a <see cref="RAD.AppFramework.QueryObjects.Query"/>.
		/// </summary>
		/// <param name="dataSetFill">The DataSet that will be returned.</param>
		/// <returns>Number of rows affected</returns>
		public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			// A null query throws; an empty TableName is filled in with the default instead.
			if (queryDefinition == null)
			{
				throw new ArgumentNullException("queryDefinition");
			}

			IDbCommand queryCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.Text);
			
			// The default is written into the caller's query object and stays there.
			if (queryDefinition.TableName.Length == 0)
			{
				queryDefinition.TableName = "qrySchemaVersion_DifferenceInCountOfObjects";
			}
			
			queryDefinition.BuildCommand(queryCommand);
			
			
			
			return this.LoadFromCommand(dataSetFill, queryCommand);
			
				
		}

	}
}

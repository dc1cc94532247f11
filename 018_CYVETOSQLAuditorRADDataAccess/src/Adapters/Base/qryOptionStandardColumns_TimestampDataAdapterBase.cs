namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
    using System;
    using System.Data;
    using System.Data.OleDb;
    using global::RAD.AppFramework.QueryObjects;
    using global::RAD.AppFramework.Data;
    using CYVETO.SQLAuditor.RAD.Common;
    /// <summary>
    ///		Abstract base Data Adapter class for the qryOptionStandardColumns_Timestamp table.
    /// </summary>
    /// <remarks>
    ///		You can customize this DataAdapter by changing the SQL strings or pointing
    ///		to different stored procedures. This is the strongly typed version.
    /// </remarks>
    /// <example>C#
    ///		CYVETO.SQLAuditor.RAD.DataAccess.Adapters.qryOptionStandardColumns_TimestampDataAdapter adapter = 
    ///			new CYVETO.SQLAuditor.RAD.DataAccess.Adapters.qryOptionStandardColumns_TimestampDataAdapter();
    ///		CYVETO.SQLAuditor.RAD.DataAccess.DataSets.qryOptionStandardColumns_TimestampDataSet dataSet = 
    ///			new CYVETO.SQLAuditor.RAD.DataAccess.DataSets.qryOptionStandardColumns_TimestampDataSet();
    ///		adapter.Fill(dataSet);
    /// </example>
    public abstract class qryOptionStandardColumns_TimestampDataAdapterBase : global::RAD.AppFramework.Data.DataAccessObject
	{
        /// <summary>
        ///		The dbconnection parameter will ensure that this data adapter uses the AO's connection (reference to a shared connection).
        /// </summary>
        /// <param name="dbconnection"></param>
        protected qryOptionStandardColumns_TimestampDataAdapterBase(global::RAD.AppFramework.Data.DatabaseConnection dbconnection) : this()
        {
            // This shares the caller's connection and transaction for every command the adapter
            // builds.
            this.UseConnectionAndTransaction (dbconnection);
        }

		/// <summary>
		/// Not used by any method in this class.
		/// </summary>
		protected string SelectByCommandName = "gp_qryOptionStandardColumns_Timestamp_SelectBy";

		/// <summary>
		///		Constructor for CSharp Data Adapter.
		/// </summary>
		public qryOptionStandardColumns_TimestampDataAdapterBase()
		{
			this.InsertCommandName = "gp_qryOptionStandardColumns_Timestamp_Insert";
			this.UpdateCommandName = "gp_qryOptionStandardColumns_Timestamp_Update";
			this.DeleteCommandName = "gp_qryOptionStandardColumns_Timestamp_Delete";
			this.SelectAllCommandName = "gp_qryOptionStandardColumns_Timestamp_SelectAll";

			// Without this mapping, fill results would land in a table called "Table".
			this.Adapter.TableMappings.Add("Table", "qryOptionStandardColumns_Timestamp");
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
			
			
			// Sized at 50, so longer column names are cut or rejected by the provider.
			insertCommand.Parameters.Add(		
				DataObjectFactory.CreateCommandParameter(
					"@ColumnName", 
					"ColumnName", 
					OleDbType.VarWChar, 
					50));
		
			

		}

		/// <summary>
		///		Override to assign base stored procedure parameters for Update command.
		/// </summary>
		/// <param name="updateCommand"></param>
		protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
		{
			base.AddUpdateCommandParameters(updateCommand);
			
			
			// Only the new ColumnName is sent; there is no original-value key parameter.
			updateCommand.Parameters.Add(		
				DataObjectFactory.CreateCommandParameter(
					"@ColumnName", 
					"ColumnName", 
					OleDbType.VarWChar, 
					50));
		
			

		}
		
		/// <summary>
		///		Override to assign base stored procedure parameters for Delete command.
		/// </summary>
		/// <param name="deleteCommand"></param>
		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
		{
			// No row values are passed to the delete procedure.
			base.AddDeleteCommandParameters(deleteCommand);
			
			

		}

		/// <summary>
		///		Updates a <see cref="CYVETO.SQLAuditor.RAD.DataAccess.DataSets.qryOptionStandardColumns_TimestampDataSet"/> using stored procedure mappings.
		/// </summary>
		/// <param name="dataSetUpdate">The <see cref="CYVETO.SQLAuditor.RAD.DataAccess.DataSets.qryOptionStandardColumns_TimestampDataSet"/> that will be updated.</param>
		/// <returns>Number of rows affected</returns>
		public override int Update(DataSet dataSetUpdate)
		{
			int result = base.Update(dataSetUpdate);

			// Built on the first call only; the insert command being null stands for all three
			// commands.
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
				// Rebinding keeps the cached commands on the current connection and transaction.
				this.DbConnection.Open();
				this.AdapterCommands.InsertCommand.Connection = (IDbConnection)DbConnection.Connection;
				this.AdapterCommands.InsertCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
				this.AdapterCommands.UpdateCommand.Connection = (IDbConnection)DbConnection.Connection;
				this.AdapterCommands.UpdateCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
				this.AdapterCommands.DeleteCommand.Connection = (IDbConnection)DbConnection.Connection;
				this.AdapterCommands.DeleteCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
			}

			// The connection opened above is always closed, whether the update succeeds or fails.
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
		///		Fills a <see cref="CYVETO.SQLAuditor.RAD.DataAccess.DataSets.qryOptionStandardColumns_TimestampDataSet"/> using stored procedure mappings.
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
		///		Fills a <see cref="CYVETO.SQLAuditor.RAD.DataAccess.DataSets.qryOptionStandardColumns_TimestampDataSet"/> using a <see cref="RAD.AppFramework.QueryObjects.Query"/>.
		/// </summary>
		/// <param name="dataSetFill">The DataSet that will be returned.</param>
		/// <returns>Number of rows affected</returns>
		public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			if (queryDefinition == null)
			{
				throw new ArgumentNullException("queryDefinition");
			}

			IDbCommand queryCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.Text);
			
			// The default table name is stored on the caller's query object.
			if (queryDefinition.TableName.Length == 0)
			{
				queryDefinition.TableName = "qryOptionStandardColumns_Timestamp";
			}
			
			queryDefinition.BuildCommand(queryCommand);
			
			
			
			return this.LoadFromCommand(dataSetFill, queryCommand);
			
				
		}

	}
}

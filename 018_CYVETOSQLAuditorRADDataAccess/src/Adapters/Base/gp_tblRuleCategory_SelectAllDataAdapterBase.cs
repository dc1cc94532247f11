namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
    using System;
    using System.Data;
    using System.Data.OleDb;
    using global::RAD.AppFramework.QueryObjects;
    using global::RAD.AppFramework.Data;
    using CYVETO.SQLAuditor.RAD.Common;
    /// <summary>
    ///		Abstract base Data Adapter class for the gp_tblRuleCategory_SelectAll table.
    /// </summary>
    /// <remarks>
    ///		You can customize this DataAdapter by changing the SQL strings or pointing
    ///		to different stored procedures. This is the strongly typed version.
    /// </remarks>
    /// <example>C#
    ///		CYVETO.SQLAuditor.RAD.DataAccess.Adapters.gp_tblRuleCategory_SelectAllDataAdapter adapter = 
    ///			new CYVETO.SQLAuditor.RAD.DataAccess.Adapters.gp_tblRuleCategory_SelectAllDataAdapter();
    ///		CYVETO.SQLAuditor.RAD.DataAccess.DataSets.gp_tblRuleCategory_SelectAllDataSet dataSet = 
    ///			new CYVETO.SQLAuditor.RAD.DataAccess.DataSets.gp_tblRuleCategory_SelectAllDataSet();
    ///		adapter.Fill(dataSet);
    /// </example>
    public abstract class gp_tblRuleCategory_SelectAllDataAdapterBase : global::RAD.AppFramework.Data.DataAccessObject
	{
        /// <summary>
        ///		The dbconnection parameter will ensure that this data adapter uses the AO's connection (reference to a shared connection).
        /// </summary>
        /// <param name="dbconnection"></param>
        protected gp_tblRuleCategory_SelectAllDataAdapterBase(global::RAD.AppFramework.Data.DatabaseConnection dbconnection) : this()
        {
            // This joins the adapter to the caller's connection and any open transaction.
            this.UseConnectionAndTransaction (dbconnection);
        }

		/// <summary>
		/// Used only by FillByCategoryID.
		/// </summary>
		protected string SelectByCategoryIDCommandName = "gp_gp_tblRuleCategory_SelectAll_SelectByCategoryID";

		/// <summary>
		///		Constructor for CSharp Data Adapter.
		/// </summary>
		public gp_tblRuleCategory_SelectAllDataAdapterBase()
		{
			this.InsertCommandName = "gp_gp_tblRuleCategory_SelectAll_Insert";
			this.UpdateCommandName = "gp_gp_tblRuleCategory_SelectAll_Update";
			this.DeleteCommandName = "gp_gp_tblRuleCategory_SelectAll_Delete";
			this.SelectAllCommandName = "gp_gp_tblRuleCategory_SelectAll_SelectAll";

			// Sends fill results to the typed table, not to a new table named "Table".
			this.Adapter.TableMappings.Add("Table", "gp_tblRuleCategory_SelectAll");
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
			
			
			// CategoryID is sent on insert, so the caller supplies the key value.
			insertCommand.Parameters.Add(		
				DataObjectFactory.CreateCommandParameter(
					"@CategoryID", 
					"CategoryID", 
					OleDbType.Integer));
			insertCommand.Parameters.Add(		
				DataObjectFactory.CreateCommandParameter(
					"@CategoryName", 
					"CategoryName", 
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
			
			
			// The Original CategoryID finds the row, so the ID itself can be changed by an update.
			updateCommand.Parameters.Add(		
				DataObjectFactory.CreateCommandParameter(
					"@CategoryIDOriginal", 
					"CategoryID", 
					OleDbType.Integer, 
					DataRowVersion.Original));
			updateCommand.Parameters.Add(		
				DataObjectFactory.CreateCommandParameter(
					"@CategoryID", 
					"CategoryID", 
					OleDbType.Integer));
			updateCommand.Parameters.Add(		
				DataObjectFactory.CreateCommandParameter(
					"@CategoryName", 
					"CategoryName", 
					OleDbType.VarWChar, 
					50));
		
			

		}
		
		/// <summary>
		///		Override to assign base stored procedure parameters for Delete command.
		/// </summary>
		/// <param name="deleteCommand"></param>
		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
		{
			base.AddDeleteCommandParameters(deleteCommand);
			
			// CategoryID alone is the key the delete procedure matches on.
			deleteCommand.Parameters.Add(		
				DataObjectFactory.CreateCommandParameter(
					"@CategoryID", 
					"CategoryID", 
					OleDbType.Integer));
			

		}

		/// <summary>
		///		Updates a <see cref="CYVETO.SQLAuditor.RAD.DataAccess.DataSets.gp_tblRuleCategory_SelectAllDataSet"/> using stored procedure mappings.
		/// </summary>
		/// <param name="dataSetUpdate">The <see cref="CYVETO.SQLAuditor.RAD.DataAccess.DataSets.gp_tblRuleCategory_SelectAllDataSet"/> that will be updated.</param>
		/// <returns>Number of rows affected</returns>
		public override int Update(DataSet dataSetUpdate)
		{
			int result = base.Update(dataSetUpdate);

			// The three commands are created on the first Update only and then reused.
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
				// Cached commands are rebound so they follow a connection or transaction changed
				// since they were built.
				this.DbConnection.Open();
				this.AdapterCommands.InsertCommand.Connection = (IDbConnection)DbConnection.Connection;
				this.AdapterCommands.InsertCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
				this.AdapterCommands.UpdateCommand.Connection = (IDbConnection)DbConnection.Connection;
				this.AdapterCommands.UpdateCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
				this.AdapterCommands.DeleteCommand.Connection = (IDbConnection)DbConnection.Connection;
				this.AdapterCommands.DeleteCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
			}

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
		///		Fills a <see cref="CYVETO.SQLAuditor.RAD.DataAccess.DataSets.gp_tblRuleCategory_SelectAllDataSet"/> using stored procedure mappings.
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
		///		Fills a <see cref="CYVETO.SQLAuditor.RAD.DataAccess.DataSets.gp_tblRuleCategory_SelectAllDataSet"/> using a <see cref="RAD.AppFramework.QueryObjects.Query"/>.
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
			
			// An empty TableName defaults to this table and is saved on the caller's query object.
			if (queryDefinition.TableName.Length == 0)
			{
				queryDefinition.TableName = "gp_tblRuleCategory_SelectAll";
			}
			
			queryDefinition.BuildCommand(queryCommand);
			
			
			
			return this.LoadFromCommand(dataSetFill, queryCommand);
			
				
		}




		/// <summary>
		///		Fills a <see cref="CYVETO.SQLAuditor.RAD.DataAccess.DataSets.gp_tblRuleCategory_SelectAllDataSet"/> using stored procedure 'gp_tblRuleCategory_SelectAll_SelectByCategoryID'.
		/// </summary>
		/// <param name="dataSetFill">The DataSet that will be returned.</param>
		/// <returns>Number of rows affected</returns>			
		public int FillByCategoryID(DataSet dataSetFill, System.Int32 CategoryID)
		{
			IDbCommand selectByCategoryIDCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
			
			selectByCategoryIDCommand.CommandText = this.SelectByCategoryIDCommandName;
			
			// The integer is passed as is; no range check is made here.
			selectByCategoryIDCommand.Parameters.Add(		
				this.DataObjectFactory.CreateCommandParameter(
				"@CategoryID", 
				OleDbType.Integer, 
				CategoryID));

			return this.LoadFromCommand(dataSetFill, selectByCategoryIDCommand);
			
			
		}
			
	}
}

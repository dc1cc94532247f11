namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
    using System;
    using System.Data;
    using System.Data.OleDb;
    using global::RAD.AppFramework.QueryObjects;
    using global::RAD.AppFramework.Data;
    using CYVETO.SQLAuditor.RAD.Common;
    /// <summary>
    ///		Abstract base Data Adapter class for the gp_schemaDefaults_SelectAll table.
    /// </summary>
    /// <remarks>
    ///		You can customize this DataAdapter by changing the SQL strings or pointing
    ///		to different stored procedures. This is the strongly typed version.
    /// </remarks>
    /// <example>C#
    ///		CYVETO.SQLAuditor.RAD.DataAccess.Adapters.gp_schemaDefaults_SelectAllDataAdapter adapter = 
    ///			new CYVETO.SQLAuditor.RAD.DataAccess.Adapters.gp_schemaDefaults_SelectAllDataAdapter();
    ///		CYVETO.SQLAuditor.RAD.DataAccess.DataSets.gp_schemaDefaults_SelectAllDataSet dataSet = 
    ///			new CYVETO.SQLAuditor.RAD.DataAccess.DataSets.gp_schemaDefaults_SelectAllDataSet();
    ///		adapter.Fill(dataSet);
    /// </example>
    public abstract class gp_schemaDefaults_SelectAllDataAdapterBase : global::RAD.AppFramework.Data.DataAccessObject
	{
        /// <summary>
        ///		The dbconnection parameter will ensure that this data adapter uses the AO's connection (reference to a shared connection).
        /// </summary>
        /// <param name="dbconnection"></param>
        protected gp_schemaDefaults_SelectAllDataAdapterBase(global::RAD.AppFramework.Data.DatabaseConnection dbconnection) : this()
        {
            // Commands are built later against this.DbConnection, so sharing the connection and
            // transaction here makes Fill and Update join the caller's transaction.
            this.UseConnectionAndTransaction (dbconnection);
        }

		/// <summary>
		/// Used only by FillByNameAndOwner; the procedure name must match the database exactly, as
		/// it is sent as the command text.
		/// </summary>
		protected string SelectByNameAndOwnerCommandName = "gp_gp_schemaDefaults_SelectAll_SelectByNameAndOwner";

		/// <summary>
		///		Constructor for CSharp Data Adapter.
		/// </summary>
		public gp_schemaDefaults_SelectAllDataAdapterBase()
		{
			// These names are read lazily by Update and Fill, so a derived class may change them
			// after construction but before the first Update.
			this.InsertCommandName = "gp_gp_schemaDefaults_SelectAll_Insert";
			this.UpdateCommandName = "gp_gp_schemaDefaults_SelectAll_Update";
			this.DeleteCommandName = "gp_gp_schemaDefaults_SelectAll_Delete";
			this.SelectAllCommandName = "gp_gp_schemaDefaults_SelectAll_SelectAll";

			// Results arrive under the default source table name "Table"; this mapping lands them
			// in the typed table, and without it Fill would add a new table instead.
			this.Adapter.TableMappings.Add("Table", "gp_schemaDefaults_SelectAll");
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
			
			
			// Parameters bind by source column, so each column name must match the data set column
			// exactly or the value sent is null.
			insertCommand.Parameters.Add(		
				DataObjectFactory.CreateCommandParameter(
					"@Name", 
					"Name", 
					OleDbType.VarWChar, 
					255));
			insertCommand.Parameters.Add(		
				DataObjectFactory.CreateCommandParameter(
					"@Owner", 
					"Owner", 
					OleDbType.VarWChar, 
					255));
			insertCommand.Parameters.Add(		
				DataObjectFactory.CreateCommandParameter(
					"@CreateDate", 
					"CreateDate", 
					OleDbType.DBTimeStamp));
			insertCommand.Parameters.Add(		
				DataObjectFactory.CreateCommandParameter(
					"@Text", 
					"Text", 
					OleDbType.VarWChar, 
					255));
			// No size is given, so the text is not cut at 255 characters like the other string
			// parameters.
			insertCommand.Parameters.Add(		
				DataObjectFactory.CreateCommandParameter(
					"@SQLScript", 
					"SQLScript", 
					OleDbType.VarWChar));
		
			

		}

		/// <summary>
		///		Override to assign base stored procedure parameters for Update command.
		/// </summary>
		/// <param name="updateCommand"></param>
		protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
		{
			base.AddUpdateCommandParameters(updateCommand);
			
			
			// The Original versions of Name and Owner identify the row to change, which lets the
			// key itself be updated; they must stay ahead of the new values if the procedure binds
			// by position, as OLE DB does.
			updateCommand.Parameters.Add(		
				DataObjectFactory.CreateCommandParameter(
					"@NameOriginal", 
					"Name", 
					OleDbType.VarWChar, 
					255, 
					DataRowVersion.Original));
			updateCommand.Parameters.Add(		
				DataObjectFactory.CreateCommandParameter(
					"@Name", 
					"Name", 
					OleDbType.VarWChar, 
					255));
			updateCommand.Parameters.Add(		
				DataObjectFactory.CreateCommandParameter(
					"@OwnerOriginal", 
					"Owner", 
					OleDbType.VarWChar, 
					255, 
					DataRowVersion.Original));
			updateCommand.Parameters.Add(		
				DataObjectFactory.CreateCommandParameter(
					"@Owner", 
					"Owner", 
					OleDbType.VarWChar, 
					255));
			updateCommand.Parameters.Add(		
				DataObjectFactory.CreateCommandParameter(
					"@CreateDate", 
					"CreateDate", 
					OleDbType.DBTimeStamp));
			updateCommand.Parameters.Add(		
				DataObjectFactory.CreateCommandParameter(
					"@Text", 
					"Text", 
					OleDbType.VarWChar, 
					255));
			updateCommand.Parameters.Add(		
				DataObjectFactory.CreateCommandParameter(
					"@SQLScript", 
					"SQLScript", 
					OleDbType.VarWChar));
		
			

		}
		
		/// <summary>
		///		Override to assign base stored procedure parameters for Delete command.
		/// </summary>
		/// <param name="deleteCommand"></param>
		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
		{
			base.AddDeleteCommandParameters(deleteCommand);
			
			// Name and Owner together form the key the delete procedure matches on.
			deleteCommand.Parameters.Add(		
				DataObjectFactory.CreateCommandParameter(
					"@Name", 
					"Name", 
					OleDbType.VarWChar, 
					255));
			deleteCommand.Parameters.Add(		
				DataObjectFactory.CreateCommandParameter(
					"@Owner", 
					"Owner", 
					OleDbType.VarWChar, 
					255));
			

		}

		/// <summary>
		///		Updates a <see cref="CYVETO.SQLAuditor.RAD.DataAccess.DataSets.gp_schemaDefaults_SelectAllDataSet"/> using stored procedure mappings.
		/// </summary>
		/// <param name="dataSetUpdate">The <see cref="CYVETO.SQLAuditor.RAD.DataAccess.DataSets.gp_schemaDefaults_SelectAllDataSet"/> that will be updated.</param>
		/// <returns>Number of rows affected</returns>
		public override int Update(DataSet dataSetUpdate)
		{
			// The base result is added to the adapter's count, so the return value is the total
			// from both.
			int result = base.Update(dataSetUpdate);

			// Commands are built only on the first call and cached; the insert command being null
			// stands for all three.
			if (this.AdapterCommands.InsertCommand == null)
			{
				// Insert Command
				//---------------
				this.DbConnection.Open();

				// FirstReturnedRecord copies the first row the procedure returns back into the
				// data row, so values set by the database show up after save.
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
				// On later calls the cached commands are pointed at the current connection and
				// transaction again, since these may have changed since they were built.
				this.DbConnection.Open();
				this.AdapterCommands.InsertCommand.Connection = (IDbConnection)DbConnection.Connection;
				this.AdapterCommands.InsertCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
				this.AdapterCommands.UpdateCommand.Connection = (IDbConnection)DbConnection.Connection;
				this.AdapterCommands.UpdateCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
				this.AdapterCommands.DeleteCommand.Connection = (IDbConnection)DbConnection.Connection;
				this.AdapterCommands.DeleteCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
			}

			// The connection is closed even when the update throws; it was opened before the try,
			// so a failure in Open leaves nothing to close.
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
		///		Fills a <see cref="CYVETO.SQLAuditor.RAD.DataAccess.DataSets.gp_schemaDefaults_SelectAllDataSet"/> using stored procedure mappings.
		/// </summary>
		/// <param name="dataSetFill">The DataSet that will be returned.</param>
		/// <returns>Number of rows affected</returns>
		public override int Fill(DataSet dataSetFill)
		{
			int result = base.Fill(dataSetFill);

			
			// A new command is made on each call, so a changed SelectAllCommandName takes effect
			// on the next fill.
			IDbCommand selectAllCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
			selectAllCommand.CommandText = this.SelectAllCommandName;
			

			
			return result + this.LoadFromCommand(dataSetFill, selectAllCommand);
			
		}

		/// <summary>
		///		Fills a <see cref="CYVETO.SQLAuditor.RAD.DataAccess.DataSets.gp_schemaDefaults_SelectAllDataSet"/> using a <see cref="RAD.AppFramework.QueryObjects.Query"/>.
		/// </summary>
		/// <param name="dataSetFill">The DataSet that will be returned.</param>
		/// <returns>Number of rows affected</returns>
		public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			// Only a null query is rejected; an empty TableName falls back to the default below.
			if (queryDefinition == null)
			{
				throw new ArgumentNullException("queryDefinition");
			}

			IDbCommand queryCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.Text);
			
			// This writes into the caller's query object, so the default table name stays on it
			// after the call.
			if (queryDefinition.TableName.Length == 0)
			{
				queryDefinition.TableName = "gp_schemaDefaults_SelectAll";
			}
			
			queryDefinition.BuildCommand(queryCommand);
			
			
			
			return this.LoadFromCommand(dataSetFill, queryCommand);
			
				
		}




		/// <summary>
		///		Fills a <see cref="CYVETO.SQLAuditor.RAD.DataAccess.DataSets.gp_schemaDefaults_SelectAllDataSet"/> using stored procedure 'gp_schemaDefaults_SelectAll_SelectByNameAndOwner'.
		/// </summary>
		/// <param name="dataSetFill">The DataSet that will be returned.</param>
		/// <returns>Number of rows affected</returns>			
		public int FillByNameAndOwner(DataSet dataSetFill, System.String Name, System.String Owner)
		{
			// Name and Owner are passed as they are; a null value is not checked here.
			IDbCommand selectByNameAndOwnerCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
			
			selectByNameAndOwnerCommand.CommandText = this.SelectByNameAndOwnerCommandName;
			
			selectByNameAndOwnerCommand.Parameters.Add(		
				this.DataObjectFactory.CreateCommandParameter(
				"@Name", 
				OleDbType.VarWChar, 
				255, 
				Name));

			selectByNameAndOwnerCommand.Parameters.Add(		
				this.DataObjectFactory.CreateCommandParameter(
				"@Owner", 
				OleDbType.VarWChar, 
				255, 
				Owner));

			return this.LoadFromCommand(dataSetFill, selectByNameAndOwnerCommand);
			
			
		}
			
	}
}

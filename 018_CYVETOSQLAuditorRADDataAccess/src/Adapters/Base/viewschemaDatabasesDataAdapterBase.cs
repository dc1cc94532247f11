/*
 * Moves rows between a DataSet table named viewschemaDatabases and the database, using named
 * stored procedures and text queries built from a Query object. Each row is identified by the pair
 * DatabaseServer and DatabaseName. The constructor sets the procedure names and the table mapping.
 * Update builds the insert, update and delete commands on its first call and reuses them
 * afterwards, each time binding them to the connection and transaction DbConnection currently
 * holds. Fill, FillByQuery and FillByDatabaseServerAndDatabaseName each build one select command
 * and pass it to LoadFromCommand.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
  using System;
  using System.Data;
	using System.Data.OleDb;

	using global::RAD.AppFramework;
	using global::RAD.AppFramework.Data;
	using global::RAD.AppFramework.QueryObjects;

	/// <summary>
	///		Summary description for viewschemaDatabasesDataAdapterBase.
	/// </summary>
	public abstract class viewschemaDatabasesDataAdapterBase: DataAccessObject
	{

	
		/// <summary>
		/// Delegates to CommonFactory on every call and keeps nothing itself.
		/// </summary>
		override protected DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CYVETO.SQLAuditor.RAD.Common.CommonFactory.CreateDataObjectFactory();

		}
        
		//For sharing existing db connection
		protected viewschemaDatabasesDataAdapterBase(DatabaseConnection dbconnection) : this()
		{

			// This runs after the chained parameterless constructor, so the command names and the
			// table mapping are set before the shared connection and transaction are adopted.
			this.UseConnectionAndTransaction(dbconnection);

		}

        /// <summary>
        /// Names the procedure FillByDatabaseServerAndDatabaseName runs; it is protected and
        /// writable, so a subclass can point it at another procedure.
        /// </summary>
        protected string SelectByDatabaseServerAndDatabaseNameCommandName = "gp_viewschemaDatabases_SelectByDatabaseServerAndDatabaseName";
        
		public viewschemaDatabasesDataAdapterBase()
		{
			// Update reads the three write names when it first builds its commands, and Fill reads
			// SelectAllCommandName.
			InsertCommandName = "gp_viewschemaDatabases_Insert";
			UpdateCommandName = "gp_viewschemaDatabases_Update";
			DeleteCommandName = "gp_viewschemaDatabases_Delete";
			SelectAllCommandName = "gp_viewschemaDatabases_SelectAll";


			// Maps the adapter's default source table "Table" to a DataTable named
			// viewschemaDatabases, both when loading results and when Update looks for changed
			// rows.
			Adapter.TableMappings.Add("Table", "viewschemaDatabases");
  
		}      
			
		/// <summary>
		/// Eight column parameters follow the base ones, each bound to the DataRow column of the
		/// same name; strings are sized 255 and LastProcessedDate is sent as DBTimeStamp.
		/// </summary>
		override protected void AddInsertCommandParameters(IDbCommand insertCommand)
		{
			
			base.AddInsertCommandParameters(insertCommand);

			//DatabaseServer - SqlDbType.VarWChar
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DatabaseServer", "DatabaseServer", OleDbType.VarWChar, 255));

			//DatabaseName - SqlDbType.VarWChar
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DatabaseName", "DatabaseName", OleDbType.VarWChar, 255));

			//DatabaseCurrent - SqlDbType.Bit
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DatabaseCurrent", "DatabaseCurrent", OleDbType.Boolean));

			//Version - SqlDbType.VarWChar
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Version", "Version", OleDbType.VarWChar, 255));

			//Collation - SqlDbType.VarWChar
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Collation", "Collation", OleDbType.VarWChar, 255));

			//TimesProcessed - SqlDbType.Int
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TimesProcessed", "TimesProcessed", OleDbType.Integer));

			//SecondsAverage - SqlDbType.Int
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@SecondsAverage", "SecondsAverage", OleDbType.Integer));

			//LastProcessedDate - SqlDbType.SmallDateTime
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@LastProcessedDate", "LastProcessedDate", OleDbType.DBTimeStamp));


		}

		override protected void AddUpdateCommandParameters(IDbCommand updateCommand)
		{
            
			base.AddUpdateCommandParameters(updateCommand);

 	//		DatabaseServerOriginal - SqlDbTypeConstants.VarWChar
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DatabaseServerOriginal", "DatabaseServer", OleDbType.VarWChar, 255, DataRowVersion.Original));

			//DatabaseServer
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DatabaseServer", "DatabaseServer", OleDbType.VarWChar, 255));

//			DatabaseNameOriginal - SqlDbTypeConstants.VarWChar
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DatabaseNameOriginal", "DatabaseName", OleDbType.VarWChar, 255, DataRowVersion.Original));

			//DatabaseName
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DatabaseName", "DatabaseName", OleDbType.VarWChar, 255));


			//DatabaseCurrent
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DatabaseCurrent", "DatabaseCurrent", OleDbType.Boolean));

			//Version
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Version", "Version", OleDbType.VarWChar, 255));

			//Collation
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Collation", "Collation", OleDbType.VarWChar, 255));

			//TimesProcessed
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TimesProcessed", "TimesProcessed", OleDbType.Integer));

			//SecondsAverage
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@SecondsAverage", "SecondsAverage", OleDbType.Integer));

			//LastProcessedDate
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@LastProcessedDate", "LastProcessedDate", OleDbType.DBTimeStamp));


		}
        
		/// <summary>
		/// Only the two key columns are sent, and together they identify the row to delete.
		/// </summary>
		override protected void AddDeleteCommandParameters(IDbCommand deleteCommand)
		{
			base.AddDeleteCommandParameters(deleteCommand);
			
//			DatabaseServerOriginal
            deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DatabaseServer", "DatabaseServer", OleDbType.VarWChar, 255));

//			DatabaseNameOriginal
            deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DatabaseName", "DatabaseName", OleDbType.VarWChar, 255));

		}

  

		
		/// <summary>
		/// Returns the base count plus the rows the adapter changed; a base count of 0 and 4
		/// changed rows returns 4.
		/// </summary>
		public override int Update(DataSet dataSetUpdate)
		{	
			
			//Call base method to set the number of records affected
			int affectedRows = base.Update(dataSetUpdate);
        
			// A null InsertCommand means the commands have not been built yet; after this branch
			// runs once they stay on AdapterCommands, and later calls take the else branch.
			if (this.AdapterCommands.InsertCommand == null)
			{	//Need to use default insert, update, and delete commands
				// The connection opens before the commands are created and stays open until the
				// finally block closes it.
				this.DbConnection.Open();
                
				this.AdapterCommands.InsertCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				this.AdapterCommands.InsertCommand.CommandText = InsertCommandName;
				// The first row the insert procedure returns is copied back into the DataRow; the
				// update command below does the same.
				this.AdapterCommands.InsertCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
                  
				AddInsertCommandParameters(this.AdapterCommands.InsertCommand);
 
				this.AdapterCommands.UpdateCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				this.AdapterCommands.UpdateCommand.CommandText = UpdateCommandName;
				this.AdapterCommands.UpdateCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
                
				AddUpdateCommandParameters(this.AdapterCommands.UpdateCommand);
                 
				
				this.AdapterCommands.DeleteCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				this.AdapterCommands.DeleteCommand.CommandText = DeleteCommandName;
                 
				// The delete command gets no UpdatedRowSource setting here, so it keeps whatever
				// the factory gave it.
				AddDeleteCommandParameters(this.AdapterCommands.DeleteCommand);


                
			}
			else
			{	//Need to share connection and transaction
				// Reuses the cached commands and parameters, and points all three at the
				// connection and transaction DbConnection holds now, so a shared transaction
				// covers these writes.
				this.DbConnection.Open();
				this.AdapterCommands.InsertCommand.Connection = (System.Data.IDbConnection)this.DbConnection.Connection;
				this.AdapterCommands.InsertCommand.Transaction = (System.Data.IDbTransaction)this.DbConnection.Transaction;
				
				this.AdapterCommands.UpdateCommand.Connection = (System.Data.IDbConnection)this.DbConnection.Connection;
				this.AdapterCommands.UpdateCommand.Transaction = (System.Data.IDbTransaction)this.DbConnection.Transaction;

				this.AdapterCommands.DeleteCommand.Connection = (System.Data.IDbConnection)this.DbConnection.Connection;
				this.AdapterCommands.DeleteCommand.Transaction = (System.Data.IDbTransaction)this.DbConnection.Transaction;
			}
			
			
			//Execute the insert, update, and delete commands, adding the # of records affected
			try
			{
				// Sends each changed row in the mapped table through the matching insert, update
				// or delete command.
				affectedRows = affectedRows + Adapter.Update(dataSetUpdate);
			}
			finally
			{
				// Closing in finally releases the connection even when a row fails and the update
				// throws.
				this.DbConnection.Close();
			}
			
			return affectedRows;

		}

		public override int Fill(System.Data.DataSet dataSetFill)
		{
			
			//Call base method to set the number of records affected
			int affectedRows = base.Fill(dataSetFill);

			//SelectAll
			IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			selectCommand.CommandText = SelectAllCommandName;
								
			// Adds the base count to the number of rows the SelectAll procedure loads.
			return affectedRows + LoadFromCommand(dataSetFill, selectCommand);
			
		
		}
		
		public override int FillByQuery(System.Data.DataSet dataSetFill, Query queryDefinition)
		{
			// Rejects null before any command is created.
			if (queryDefinition == null)
			{
				throw new ArgumentNullException("queryDefinition");
				 
			}

			IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.Text);
			
			//If the table name is empty, default to this table
			if (queryDefinition.TableName.Length == 0)
			{
				// This writes to the caller's Query object, so the default table name stays on it
				// after the call.
				queryDefinition.TableName = "viewschemaDatabases";
			}
			
			//Set the command text from the DataDefinition 
			queryDefinition.BuildCommand(selectCommand);
		
      
			// No base count is added, unlike Fill; the result is only what this query loads.
			return LoadFromCommand(dataSetFill, selectCommand);
		}

        /// <summary>
        /// Looks up rows by the same composite key the update and delete commands use, and returns
        /// only the count LoadFromCommand reports.
        /// </summary>
        public int FillByDatabaseServerAndDatabaseName(System.Data.DataSet dataSetFill, string DatabaseServer, string DatabaseName)
        {

            IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
            selectCommand.CommandText = SelectByDatabaseServerAndDatabaseNameCommandName;
            
            // Both arguments are passed as fixed values of size 255, the same width the write
            // commands use for these columns, because no DataRow is involved.
            selectCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DatabaseServer", OleDbType.VarWChar, 255, DatabaseServer));
            selectCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DatabaseName", OleDbType.VarWChar, 255, DatabaseName));
            
            return LoadFromCommand(dataSetFill, selectCommand);
        }
    }
}

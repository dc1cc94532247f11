/*
 * Moves rows between a DataSet table named qrySchemaColumnsClusteredIndexCandidatesStats and the
 * database, using named stored procedures and text queries built from a Query object. The
 * constructor sets the procedure names and the table mapping. Update builds the insert, update and
 * delete commands on its first call and reuses them afterwards, each time binding them to the
 * connection and transaction DbConnection currently holds. Fill and FillByQuery each build a
 * select command and pass it to LoadFromCommand. This adapter reads no identity back after an
 * insert, and none of its parameters carries a row's original values.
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
	///		Summary description for qrySchemaColumnsClusteredIndexCandidatesStatsDataAdapterBase.
	/// </summary>
	public abstract class qrySchemaColumnsClusteredIndexCandidatesStatsDataAdapterBase: DataAccessObject
	{

	
		/// <summary>
		/// Delegates to CommonFactory on every call and keeps nothing itself.
		/// </summary>
		override protected DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CYVETO.SQLAuditor.RAD.Common.CommonFactory.CreateDataObjectFactory();

		}
        
		//For sharing existing db connection
		protected qrySchemaColumnsClusteredIndexCandidatesStatsDataAdapterBase(DatabaseConnection dbconnection) : this()
		{

			// This runs after the chained parameterless constructor, so the command names and the
			// table mapping are set before the shared connection and transaction are adopted.
			this.UseConnectionAndTransaction(dbconnection);

		}

        protected string SelectByCommandName = "gp_qrySchemaColumnsClusteredIndexCandidatesStats_SelectBy";
        
		public qrySchemaColumnsClusteredIndexCandidatesStatsDataAdapterBase()
		{
			// Update reads the three write names when it first builds its commands, and Fill reads
			// SelectAllCommandName.
			InsertCommandName = "gp_qrySchemaColumnsClusteredIndexCandidatesStats_Insert";
			UpdateCommandName = "gp_qrySchemaColumnsClusteredIndexCandidatesStats_Update";
			DeleteCommandName = "gp_qrySchemaColumnsClusteredIndexCandidatesStats_Delete";
			SelectAllCommandName = "gp_qrySchemaColumnsClusteredIndexCandidatesStats_SelectAll";


			// Maps the adapter's default source table "Table" to a DataTable named
			// qrySchemaColumnsClusteredIndexCandidatesStats, both when loading results and when
			// Update looks for changed rows.
			Adapter.TableMappings.Add("Table", "qrySchemaColumnsClusteredIndexCandidatesStats");
  
		}      
			
		/// <summary>
		/// Eleven column parameters follow the base ones, each bound to the DataRow column of the
		/// same name, so an insert sends the row's current values; the three string columns are
		/// sized 255.
		/// </summary>
		override protected void AddInsertCommandParameters(IDbCommand insertCommand)
		{
			
			base.AddInsertCommandParameters(insertCommand);

			//ObjectName - SqlDbType.VarWChar
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectName", "ObjectName", OleDbType.VarWChar, 255));

			//ColumnName - SqlDbType.VarWChar
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ColumnName", "ColumnName", OleDbType.VarWChar, 255));

			//UniquePercentage - SqlDbType.Int
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@UniquePercentage", "UniquePercentage", OleDbType.Integer));

			//IsClusteredIndex - SqlDbType.SmallInt
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@IsClusteredIndex", "IsClusteredIndex", OleDbType.SmallInt));

			//IsCandidate - SqlDbType.SmallInt
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@IsCandidate", "IsCandidate", OleDbType.SmallInt));

			//UniqueCount - SqlDbType.Int
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@UniqueCount", "UniqueCount", OleDbType.Integer));

			//RecCount - SqlDbType.Int
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@RecCount", "RecCount", OleDbType.Integer));

			//EmptyNotNULLStringCount - SqlDbType.Int
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@EmptyNotNULLStringCount", "EmptyNotNULLStringCount", OleDbType.Integer));

			//Datatype - SqlDbType.VarWChar
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Datatype", "Datatype", OleDbType.VarWChar, 255));

			//Length - SqlDbType.Int
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Length", "Length", OleDbType.Integer));

			//Allow_Nulls - SqlDbType.Bit
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Allow_Nulls", "Allow_Nulls", OleDbType.Boolean));


		}

		/// <summary>
		/// Carries the same eleven columns as the insert, all bound to current values; because no
		/// parameter uses DataRowVersion.Original, the update procedure never receives a row's
		/// values from before it was edited.
		/// </summary>
		override protected void AddUpdateCommandParameters(IDbCommand updateCommand)
		{
            
			base.AddUpdateCommandParameters(updateCommand);

			//ObjectName
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectName", "ObjectName", OleDbType.VarWChar, 255));

			//ColumnName
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ColumnName", "ColumnName", OleDbType.VarWChar, 255));


			//UniquePercentage
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@UniquePercentage", "UniquePercentage", OleDbType.Integer));

			//IsClusteredIndex
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@IsClusteredIndex", "IsClusteredIndex", OleDbType.SmallInt));

			//IsCandidate
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@IsCandidate", "IsCandidate", OleDbType.SmallInt));

			//UniqueCount
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@UniqueCount", "UniqueCount", OleDbType.Integer));

			//RecCount
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@RecCount", "RecCount", OleDbType.Integer));

			//EmptyNotNULLStringCount
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@EmptyNotNULLStringCount", "EmptyNotNULLStringCount", OleDbType.Integer));

			//Datatype
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Datatype", "Datatype", OleDbType.VarWChar, 255));

			//Length
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Length", "Length", OleDbType.Integer));

			//Allow_Nulls
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Allow_Nulls", "Allow_Nulls", OleDbType.Boolean));


		}
        
		/// <summary>
		/// Adds nothing beyond the base parameters, so this class sends no column values to the
		/// delete procedure.
		/// </summary>
		override protected void AddDeleteCommandParameters(IDbCommand deleteCommand)
		{
			base.AddDeleteCommandParameters(deleteCommand);
		}

  

		
		/// <summary>
		/// Returns the base count plus the rows the adapter changed; a base count of 2 and 5
		/// changed rows returns 7.
		/// </summary>
		public override int Update(DataSet dataSetUpdate)
		{	
			
			//Call base method to set the number of records affected
			int affectedRows = base.Update(dataSetUpdate);
        
			// A null InsertCommand means the commands have not been built yet; after this branch
			// runs once they stay on AdapterCommands, and later calls rebind them in the else
			// branch instead.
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
				// Reuses the existing commands and parameters, and points all three at the
				// connection and transaction DbConnection holds now, so a shared transaction
				// covers these writes too.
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

			// CommandType.Text is used because the Query object writes SQL text into the command
			// rather than naming a procedure.
			IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.Text);
			
			//If the table name is empty, default to this table
			if (queryDefinition.TableName.Length == 0)
			{
				// This writes to the caller's Query object, so the default table name stays on it
				// after the call.
				queryDefinition.TableName = "qrySchemaColumnsClusteredIndexCandidatesStats";
			}
			
			//Set the command text from the DataDefinition 
			queryDefinition.BuildCommand(selectCommand);
		
      
			// No base count is added, unlike Fill; the result is only what this query loads.
			return LoadFromCommand(dataSetFill, selectCommand);
		}

	}
}

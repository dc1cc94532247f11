/*
 * Moves rows between a DataSet and the qrySchemaIndexesClusteredColumns stored procedures, and
 * loads rows from them. The constructor names the insert, update, delete and select-all procedures
 * and maps the adapter's default result set into a DataTable of the same name. Update builds the
 * three stored-procedure commands on its first call and reuses them afterwards, pointing them at
 * the current connection and transaction each time. Fill runs the select-all procedure.
 * FillByQuery runs SQL text that a Query object builds.
 */
using System;
using System.Data;
using System.Data.OleDb;
using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base 
{
	public abstract class qrySchemaIndexesClusteredColumnsDataAdapterBase : DataAccessObject 
	{
		protected string SelectByCommandName = "gp_qrySchemaIndexesClusteredColumns_SelectBy";

		/// <summary>
		/// Chains to the parameterless constructor first, so the command names and table mapping
		/// are set before the shared connection and transaction are attached.
		/// </summary>
		protected qrySchemaIndexesClusteredColumnsDataAdapterBase(DatabaseConnection dbconnection) : this() 
		{ 
			this.UseConnectionAndTransaction(dbconnection);			
		}

		public qrySchemaIndexesClusteredColumnsDataAdapterBase()
		{
			// Only the names are stored here; Update turns them into commands, and Fill reads
			// SelectAllCommandName.
			InsertCommandName = "gp_qrySchemaIndexesClusteredColumns_Insert";
			UpdateCommandName = "gp_qrySchemaIndexesClusteredColumns_Update";
			DeleteCommandName = "gp_qrySchemaIndexesClusteredColumns_Delete";
			SelectAllCommandName = "gp_qrySchemaIndexesClusteredColumns_SelectAll";
	
			// A DataAdapter names its first result set "Table" by default, so this mapping makes
			// loaded rows land in the qrySchemaIndexesClusteredColumns DataTable rather than in a
			// table called "Table".
			Adapter.TableMappings.Add("Table", "qrySchemaIndexesClusteredColumns");
		}

		protected override DatabaseAccessObjectFactory CreateDataObjectFactory() 
		{
			return CommonFactory.CreateDataObjectFactory();	
		}		

		/// <summary>
		/// Adds whatever parameters the base class defines, then the three columns this table
		/// writes: ObjectName and ColumnName as Unicode strings of up to 255 characters, and
		/// Clustered as a Boolean.
		/// </summary>
		protected override void AddInsertCommandParameters(System.Data.IDbCommand insertCommand) 
		{
			base.AddInsertCommandParameters(insertCommand);											

			// Each call pairs the procedure's parameter name with the matching DataTable column
			// name.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectName", "ObjectName", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ColumnName", "ColumnName", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Clustered", "Clustered", OleDbType.Boolean));
		}

		/// <summary>
		/// Takes the same three parameters as the insert command, in the same order, after the base
		/// parameters.
		/// </summary>
		protected override void AddUpdateCommandParameters(System.Data.IDbCommand updateCommand) 
		{		
			base.AddUpdateCommandParameters(updateCommand);
			
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectName", "ObjectName", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ColumnName", "ColumnName", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Clustered", "Clustered", OleDbType.Boolean));		
		}
   
        /// <summary>
        /// Adds nothing beyond the base parameters, so the delete procedure receives only what the
        /// base class supplies.
        /// </summary>
        protected override void AddDeleteCommandParameters(System.Data.IDbCommand deleteCommand) 
		{
			base.AddDeleteCommandParameters(deleteCommand);			
		}

		/// <summary>
		/// Returns the base class's count plus the adapter's count of changed rows. For example, if
		/// the base reports 0 and the adapter writes 2 inserts and 1 delete, the result is 3.
		/// </summary>
		public override int Update(DataSet dataSetUpdate)
		{
			int result = base.Update(dataSetUpdate);

			// A null InsertCommand means Update has not run yet on this instance, so all three
			// commands are built together here; later calls take the else branch and reuse them.
			if (AdapterCommands.InsertCommand == null) 
			{
				DbConnection.Open();

				// define how to insert into qrySchemaIndexesClusteredColumns
				System.Data.IDbCommand cmdInsert_qrySchemaIndexesClusteredColumns = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				cmdInsert_qrySchemaIndexesClusteredColumns.CommandText = InsertCommandName;
				// Copies the first row the procedure returns back into the DataRow, so values the
				// server sets during the insert show up in the DataSet.
				cmdInsert_qrySchemaIndexesClusteredColumns.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;

				AddInsertCommandParameters(cmdInsert_qrySchemaIndexesClusteredColumns);
			    
				AdapterCommands.InsertCommand = cmdInsert_qrySchemaIndexesClusteredColumns;				
                
				// define how to update qrySchemaIndexesClusteredColumns
				System.Data.IDbCommand cmdUpdate_qrySchemaIndexesClusteredColumns = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				cmdUpdate_qrySchemaIndexesClusteredColumns.CommandText = UpdateCommandName;
				// Update writes its first returned row back into the row in the same way.
				cmdUpdate_qrySchemaIndexesClusteredColumns.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;

				AddUpdateCommandParameters(cmdUpdate_qrySchemaIndexesClusteredColumns);
			    
				AdapterCommands.UpdateCommand = cmdUpdate_qrySchemaIndexesClusteredColumns;									

				// define how to delete qrySchemaIndexesClusteredColumns
				System.Data.IDbCommand cmdDelete_qrySchemaIndexesClusteredColumns = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				// The delete command does not set UpdatedRowSource, so it keeps the command's
				// default.
				cmdDelete_qrySchemaIndexesClusteredColumns.CommandText = DeleteCommandName;

				AddDeleteCommandParameters(cmdDelete_qrySchemaIndexesClusteredColumns);
			    
				AdapterCommands.DeleteCommand = cmdDelete_qrySchemaIndexesClusteredColumns;									
			}				
			else 
			{			
				// The commands built on an earlier call still hold the connection and transaction
				// they had then. Reassigning both from DbConnection makes this Update run on the
				// current pair.
				DbConnection.Open();

				AdapterCommands.InsertCommand.Connection = (IDbConnection) DbConnection.Connection;
				AdapterCommands.InsertCommand.Transaction = (IDbTransaction) DbConnection.Transaction;
				
				AdapterCommands.UpdateCommand.Connection = (IDbConnection) DbConnection.Connection;
				AdapterCommands.UpdateCommand.Transaction = (IDbTransaction) DbConnection.Transaction;

				AdapterCommands.DeleteCommand.Connection = (IDbConnection) DbConnection.Connection;
				AdapterCommands.DeleteCommand.Transaction = (IDbTransaction) DbConnection.Transaction;
			}				

			// The connection is opened before the try, so only Adapter.Update sits inside the
			// finally that closes it.
			try 
			{
				return result + Adapter.Update(dataSetUpdate);
			}
			finally 
			{
				DbConnection.Close();
			}
		} 
		               
		/// <summary>
		/// Adds the base class's fill count to the rows loaded by the select-all procedure.
		/// </summary>
		public override int Fill(DataSet dataSetFill)
		{
			int result = base.Fill(dataSetFill);

			// A new command is built on every call, unlike Update, which keeps its commands for
			// reuse.
			System.Data.IDbCommand cmdSelectAll_qrySchemaIndexesClusteredColumns = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			cmdSelectAll_qrySchemaIndexesClusteredColumns.CommandText = SelectAllCommandName;			
			
			return result + LoadFromCommand(dataSetFill, cmdSelectAll_qrySchemaIndexesClusteredColumns);
		}

		/// <summary>
		/// Throws ArgumentNullException when queryDefinition is null. A null TableName would fail
		/// at the Length check.
		/// </summary>
		public override int FillByQuery(DataSet dataSetFill, global::RAD.AppFramework.QueryObjects.Query queryDefinition) 
		{
			if (queryDefinition == null) 
				throw new System.ArgumentNullException("queryDefinition"); 

			System.Data.IDbCommand command;
			command = DataObjectFactory.CreateCommand(DbConnection, System.Data.CommandType.Text);

			// An empty TableName is replaced with the table name on the caller's Query object
			// itself, so the change remains after the call.
			if(queryDefinition.TableName.Length == 0) 
				queryDefinition.TableName = "qrySchemaIndexesClusteredColumns";

			// The Query object writes the SQL text and any parameters into the command, which is
			// then run as plain text rather than as a stored procedure.
			queryDefinition.BuildCommand(command);

			return LoadFromCommand(dataSetFill, command);
		}
	}	
}

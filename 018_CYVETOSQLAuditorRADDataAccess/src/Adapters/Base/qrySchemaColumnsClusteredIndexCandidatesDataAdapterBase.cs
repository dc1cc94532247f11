/*
 * Reads and writes rows of the qrySchemaColumnsClusteredIndexCandidates table through named stored
 * procedures and ad hoc query text, building on DataAccessObject. The constructor sets the
 * procedure names and the table mapping that the other methods rely on. Update builds its insert,
 * update and delete commands on the first call and reuses them later, pointing them at the current
 * connection and transaction each time. Fill runs the select-all procedure, and FillByQuery runs
 * text built by a Query object.
 */
using System;
using System.Data;
using System.Data.OleDb;
using System.Data.SqlClient;
using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
	public abstract class qrySchemaColumnsClusteredIndexCandidatesDataAdapterBase : DataAccessObject
	{

		/// <summary>
		/// Chains to the parameterless constructor first, so the procedure names and table mapping
		/// exist before the given connection and transaction are applied.
		/// </summary>
		protected qrySchemaColumnsClusteredIndexCandidatesDataAdapterBase(DatabaseConnection dbconnection) : this()
		{
			UseConnectionAndTransaction(dbconnection);
		}

		/// <summary>
		/// Protected and writable, so a subclass can read or replace this select-by procedure name.
		/// </summary>
		protected string SelectByCommandName = "gp_qrySchemaColumnsClusteredIndexCandidates_SelectBy";

	
		public qrySchemaColumnsClusteredIndexCandidatesDataAdapterBase()
		{
			InsertCommandName		= "gp_qrySchemaColumnsClusteredIndexCandidates_Insert";
			UpdateCommandName		= "gp_qrySchemaColumnsClusteredIndexCandidates_Update";
			DeleteCommandName		= "gp_qrySchemaColumnsClusteredIndexCandidates_Delete";
			SelectAllCommandName	= "gp_qrySchemaColumnsClusteredIndexCandidates_SelectAll";
			

			// A data adapter names its first result set "Table"; this maps it to the qry table, so
			// filled rows land in a DataTable of that name and Update looks for changed rows
			// there.
			Adapter.TableMappings.Add("Table", "qrySchemaColumnsClusteredIndexCandidates");
		}
		
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return(CommonFactory.CreateDataObjectFactory());
		}

		protected override void AddInsertCommandParameters(IDbCommand insertCommand)
		{
			base.AddInsertCommandParameters (insertCommand);

			// Appended after whatever the base method adds; each call pairs a procedure parameter
			// with a column name and types it as a Unicode string of up to 255 characters.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectOwner","ObjectOwner",OleDbType.VarWChar, 255));

			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectName","ObjectName",OleDbType.VarWChar, 255));

			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name","Name",OleDbType.VarWChar, 255));

			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Datatype","Datatype",OleDbType.VarWChar, 255));

		}

		/// <summary>
		/// Mirrors the insert parameters one for one, so adding or renaming a column means changing
		/// both methods.
		/// </summary>
		protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
		{
			base.AddUpdateCommandParameters (updateCommand);

			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectOwner","ObjectOwner",OleDbType.VarWChar, 255));

			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectName","ObjectName",OleDbType.VarWChar, 255));

			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name","Name",OleDbType.VarWChar, 255));

			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Datatype","Datatype",OleDbType.VarWChar, 255));

		}

		/// <summary>
		/// Adds nothing beyond the base parameters, so the delete procedure receives only what the
		/// base supplies.
		/// </summary>
		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
		{
			base.AddDeleteCommandParameters (deleteCommand);
		}

		public override int Update(DataSet dataSetUpdate)
		{
			// The base count is added to this adapter's own count in the return value below.
			int rowsUpdated = base.Update(dataSetUpdate);

			// A null insert command marks the first call; the branch below sets all three commands
			// together, which the else branch relies on when it touches each of them.
			if (AdapterCommands.InsertCommand == null)
			{
				// update all the commands frsom the stored procedures
				DbConnection.Open();

				// insert command
				IDbCommand insertCommand =  DataObjectFactory.CreateCommand(DbConnection,CommandType.StoredProcedure);
				insertCommand.CommandText = InsertCommandName;
				// Copies the first row the procedure returns back into the DataRow being saved, so
				// values the server produces reach the DataSet.
				insertCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddInsertCommandParameters(insertCommand);
				AdapterCommands.InsertCommand = insertCommand;
            
				// update command
				IDbCommand updateCommand =  DataObjectFactory.CreateCommand(DbConnection,CommandType.StoredProcedure);
				updateCommand.CommandText = UpdateCommandName;
				updateCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddUpdateCommandParameters(updateCommand);
				AdapterCommands.UpdateCommand = updateCommand;

				// delete command
				IDbCommand deleteCommand =  DataObjectFactory.CreateCommand(DbConnection,CommandType.StoredProcedure);
				deleteCommand.CommandText = DeleteCommandName;
				AddDeleteCommandParameters(deleteCommand);
				AdapterCommands.DeleteCommand = deleteCommand;
			}
			else
			{
				//add connection and transaction
				DbConnection.Open();

				// Cached commands keep the connection they were made with, so they are repointed
				// here in case a different connection or transaction has been set since.
				AdapterCommands.InsertCommand.Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.InsertCommand.Transaction = (IDbTransaction)DbConnection.Transaction;

				AdapterCommands.UpdateCommand.Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.UpdateCommand.Transaction = (IDbTransaction)DbConnection.Transaction;

				AdapterCommands.DeleteCommand.Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.DeleteCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
			}

			// The finally block closes the connection even if the adapter throws; for example, 0
			// rows from the base and 3 changed rows applied returns 3.
			try
			{
				return rowsUpdated + Adapter.Update(dataSetUpdate);
			}
			finally
			{
				DbConnection.Close();
			}
		}

		public override int Fill(DataSet dataSetFill)
		{
			int rowsAdded = base.Fill(dataSetFill);

			// A fresh command is made on every call rather than cached like the update commands.
			IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection,CommandType.StoredProcedure);
			selectCommand.CommandText = SelectAllCommandName;

			return rowsAdded + LoadFromCommand(dataSetFill,selectCommand);
		}

		public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			if (queryDefinition == null)
			{
				throw new ArgumentNullException("queryDefinition");
			}

			IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection,CommandType.Text);

			// Only an empty name is replaced; the default matches the table mapping so the loaded
			// rows join the same DataTable.
			if (queryDefinition.TableName.Length == 0)
			{
				queryDefinition.TableName = "qrySchemaColumnsClusteredIndexCandidates";
			}

			// The Query object writes its SQL into the text command, and LoadFromCommand runs it
			// against the DataSet.
			queryDefinition.BuildCommand(selectCommand);

			return (LoadFromCommand(dataSetFill,selectCommand));
		}
		
	}
	
	
}

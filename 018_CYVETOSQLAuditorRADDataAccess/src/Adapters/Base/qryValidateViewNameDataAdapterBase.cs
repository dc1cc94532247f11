/*
 * Moves qryValidateViewName rows between a DataSet and the database through named stored
 * procedures and a text command built from a Query. The parameterless constructor fixes the
 * procedure names and the table mapping. Update builds the insert, update and delete commands the
 * first time it runs and keeps them in AdapterCommands; on later calls it only re-points them at
 * the current connection and transaction. Fill and FillByQuery each build a new select command and
 * pass it to LoadFromCommand. Update and Fill add their own row count to whatever the base
 * implementation returned.
 */
using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
	using System;
	using System.Data;
	using System.Data.OleDb;
	using System.Data.SqlClient;
	using System.Data.Common;
	
	using CYVETO.SQLAuditor.RAD.Common;
	using DataAccess.Adapters;

	public abstract class qryValidateViewNameDataAdapterBase: DataAccessObject
	{		
		
		
		protected string SelectByCommandName = "gp_qryValidateViewName_SelectBy" ;

		/// <summary>
		/// Chains to the parameterless constructor first, so the command names and table mapping
		/// are set before the given connection and transaction are attached.
		/// </summary>
		protected qryValidateViewNameDataAdapterBase(DatabaseConnection dbconnection): this()
		{
			this.UseConnectionAndTransaction( dbconnection );
		}				

		public qryValidateViewNameDataAdapterBase()
		{
			InsertCommandName = "gp_qryValidateViewName_Insert";
			UpdateCommandName = "gp_qryValidateViewName_Update";
			DeleteCommandName = "gp_qryValidateViewName_Delete";
			SelectAllCommandName =  "gp_qryValidateViewName_SelectAll";
			// Maps the adapter's default result name "Table" to qryValidateViewName, so filled
			// rows land in a DataTable of that name rather than one called Table.
			Adapter.TableMappings.Add("Table", "qryValidateViewName");
		}
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}
		
		
		protected override void AddInsertCommandParameters(IDbCommand insertCommand)
		{
			// Base parameters come first, so Name and Summary follow them; order matters wherever
			// parameters are bound by position.
			base.AddInsertCommandParameters(insertCommand);
			
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Summary", "Summary", OleDbType.VarWChar, 255));

		}
		protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
		{
			base.AddUpdateCommandParameters(updateCommand);
			
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Summary", "Summary", OleDbType.VarWChar, 255));

		}
		
		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
		{			
			base.AddDeleteCommandParameters(deleteCommand);		
		}
		
		
		public override int Update(DataSet dataSetUpdate)
		{
			// The base count and the adapter's count are summed: 0 from the base plus 3 rows saved
			// by Adapter.Update returns 3.
			int rowsAffected = base.Update(dataSetUpdate);
			
			// A null insert command marks the first Update on this instance. All three commands
			// are built together in this branch, so a non-null insert command is taken to mean the
			// update and delete commands exist too.
			if (this.AdapterCommands.InsertCommand == null)
			{	
				//Insert Command
				this.DbConnection.Open();
				IDbCommand insertCommand = DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
				insertCommand.CommandText = InsertCommandName;
				// FirstReturnedRecord copies the first row the procedure returns back into the
				// DataRow being saved, so values set by the database show up in the DataSet.
				insertCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				
				this.AddInsertCommandParameters(insertCommand);
				this.AdapterCommands.InsertCommand = insertCommand;

				//Update Command
				IDbCommand updateCommand = DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
				updateCommand.CommandText = UpdateCommandName;
				updateCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				this.AddUpdateCommandParameters(updateCommand);
				this.AdapterCommands.UpdateCommand = updateCommand;

				//Delete Command
				IDbCommand deleteCommand = DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
				deleteCommand.CommandText = DeleteCommandName;
				this.AddDeleteCommandParameters(deleteCommand);
				this.AdapterCommands.DeleteCommand = deleteCommand;
				
			}
			else
			{
				// Cached commands keep the connection and transaction they were given earlier, so
				// they are re-pointed at the current ones before the adapter runs them.
				this.DbConnection.Open();
				this.AdapterCommands.InsertCommand.Connection = (IDbConnection)this.DbConnection.Connection ;
				this.AdapterCommands.InsertCommand.Transaction = (IDbTransaction)this.DbConnection.Transaction ;
				this.AdapterCommands.UpdateCommand.Connection = (IDbConnection)this.DbConnection.Connection ;
				this.AdapterCommands.UpdateCommand.Transaction = (IDbTransaction)this.DbConnection.Transaction ;
				this.AdapterCommands.DeleteCommand.Connection = (IDbConnection)this.DbConnection.Connection ;
				this.AdapterCommands.DeleteCommand.Transaction = (IDbTransaction)this.DbConnection.Transaction ;
			}
			try
			{
				return rowsAffected + Adapter.Update(dataSetUpdate);
			}
			finally
			{
				// Sits in finally, so the connection is closed even when Adapter.Update throws on
				// a row.
				this.DbConnection.Close();
			}
		}
		public override int Fill(DataSet dataSetFill)
		{
			int rowsAffected = base.Fill(dataSetFill);

			IDbCommand SelectCommand = DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
			SelectCommand.CommandText = SelectAllCommandName;
			return rowsAffected + LoadFromCommand(dataSetFill, SelectCommand);
		}
		public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			if (queryDefinition == null)
			{
				throw new ArgumentNullException("queryDefinition");
			}
			IDbCommand fillCommand = DataObjectFactory.CreateCommand(this.DbConnection, CommandType.Text);
			// An empty TableName is written onto the caller's Query object, so the default name
			// stays on it after this call.
			if(queryDefinition.TableName.Length == 0)
			{
				queryDefinition.TableName = "qryValidateViewName";
			}
			queryDefinition.BuildCommand(fillCommand);
			return LoadFromCommand(dataSetFill, fillCommand);
		}

	}
}

/*
 * Reads and writes rows of the qrySchemaColumnDefault table through the
 * gp_qrySchemaColumnDefault_* stored procedures. The constructor sets the procedure names and maps
 * the result table. Update builds the three change commands once, gives them the current
 * connection and transaction on each later call, and runs the adapter with the connection held
 * open. Fill and FillByQuery load rows with the select-all procedure or a command built by a query
 * object. The insert and update commands share seven columns, and the delete command has only the
 * base class's parameters.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Data.OleDb;
using System.Data.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
	public abstract class qrySchemaColumnDefaultDataAdapterBase : global::RAD.AppFramework.Data.DataAccessObject
	{
		/// <summary>
		/// Chains to the parameterless constructor so the procedure names and the mapping exist
		/// before the connection and transaction are taken over.
		/// </summary>
		protected qrySchemaColumnDefaultDataAdapterBase(global::RAD.AppFramework.Data.DatabaseConnection dbconnection) : this()
		{
			this.UseConnectionAndTransaction(dbconnection);
		}

		protected	string			SelectByCommandName	=	"gp_qrySchemaColumnDefault_SelectBy";

		public		qrySchemaColumnDefaultDataAdapterBase()
		{
			this.InsertCommandName	=	"gp_qrySchemaColumnDefault_Insert";
		
			this.UpdateCommandName	=	"gp_qrySchemaColumnDefault_Update";
		
			this.DeleteCommandName	=	"gp_qrySchemaColumnDefault_Delete";
		
			this.SelectAllCommandName	=	"gp_qrySchemaColumnDefault_SelectAll";
			
			// Sends the default result set into the qrySchemaColumnDefault dataset table.
			this.Adapter.TableMappings.Add("Table", "qrySchemaColumnDefault");
			
		}
		
		protected override global::RAD.AppFramework.Data.DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CYVETO.SQLAuditor.RAD.Common.CommonFactory.CreateDataObjectFactory();
		}
		
		protected override void AddInsertCommandParameters(IDbCommand insertCommand)
		{
			base.AddInsertCommandParameters(insertCommand);
		
			// TableName, ColumnName, Name, Owner, Text and SQLScript are each sized to 255
			// characters.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TableName", "TableName", OleDbType.VarWChar, 255));
				
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ColumnName", "ColumnName", OleDbType.VarWChar, 255));
				
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 255));
				
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Owner", "Owner", OleDbType.VarWChar, 255));
				
			// DBTimeStamp carries both the date and the time of CreateDate.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@CreateDate", "CreateDate", OleDbType.DBTimeStamp));
				
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Text", "Text", OleDbType.VarWChar, 255));
				
				insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@SQLScript", "SQLScript", OleDbType.VarWChar, 255));
						
		}

		protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
		{
			base.AddUpdateCommandParameters(updateCommand);
		
			// Mirrors the insert parameters exactly, so a change to one list usually needs the
			// same change in the other.
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TableName", "TableName", OleDbType.VarWChar, 255));
				
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ColumnName", "ColumnName", OleDbType.VarWChar, 255));
				
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 255));
				
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Owner", "Owner", OleDbType.VarWChar, 255));
				
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@CreateDate", "CreateDate", OleDbType.DBTimeStamp));
				
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Text", "Text", OleDbType.VarWChar, 255));
				
				updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@SQLScript", "SQLScript", OleDbType.VarWChar, 255));
						
		}
		
		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
		{
			// The delete command gets only whatever parameters the base class adds.
			base.AddDeleteCommandParameters(deleteCommand);
			
		}
		
		public override int Update(DataSet dataSetUpdate)
		{
			int	baseResult	=	base.Update(dataSetUpdate);
			
			// The insert command is used as the marker for "commands built", because the branch
			// below creates all three at once.
			if (this.AdapterCommands.InsertCommand == null)
			{
				this.DbConnection.Open();

				IDbCommand	insertCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
				insertCommand.CommandText = this.InsertCommandName;
				// The procedure's first returned record is copied back into the saved row.
				insertCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddInsertCommandParameters(insertCommand);
				this.AdapterCommands.InsertCommand = insertCommand;
			
				IDbCommand	updateCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
				updateCommand.CommandText = this.UpdateCommandName;
				updateCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddUpdateCommandParameters(updateCommand);
				this.AdapterCommands.UpdateCommand = updateCommand;
			
				IDbCommand	deleteCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
				deleteCommand.CommandText = this.DeleteCommandName;
				// The delete command leaves UpdatedRowSource at its default and adds nothing
				// beyond the base parameters.
				AddDeleteCommandParameters(deleteCommand);
				this.AdapterCommands.DeleteCommand = deleteCommand;
				
			}
			else
			{
				this.DbConnection.Open();

				// Each call gives the existing commands the connection and transaction in use now,
				// not the ones they were built with.
				this.AdapterCommands.InsertCommand.Connection = (IDbConnection)this.DbConnection.Connection;
				this.AdapterCommands.InsertCommand.Transaction = (IDbTransaction)this.DbConnection.Transaction;
				this.AdapterCommands.UpdateCommand.Connection = (IDbConnection)this.DbConnection.Connection;
				this.AdapterCommands.UpdateCommand.Transaction = (IDbTransaction)this.DbConnection.Transaction;
				this.AdapterCommands.DeleteCommand.Connection = (IDbConnection)this.DbConnection.Connection;
				this.AdapterCommands.DeleteCommand.Transaction = (IDbTransaction)this.DbConnection.Transaction;
			}
			
			try
			{
				
			// Returns the base count plus the rows the adapter affected.
			return baseResult + this.Adapter.Update(dataSetUpdate);
			}
			finally
			{
				// The finally block closes the connection whether the adapter finishes or throws.
				this.DbConnection.Close();
			}
		
		}
		
		public override int Fill(DataSet dataSetFill)
		{
			// Adds the base class's count to the rows the select-all procedure loads.
			int	baseResult	=	base.Fill(dataSetFill);
			
			IDbCommand	selectAllCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
			selectAllCommand.CommandText = this.SelectAllCommandName;

			return baseResult + this.LoadFromCommand(dataSetFill, selectAllCommand);
		}
		
		public override int FillByQuery(DataSet dataSetFill, global::RAD.AppFramework.QueryObjects.Query queryDefinition)
		{
			if(queryDefinition == null)
			{
				throw new ArgumentNullException("queryDefinition");
			}
		
			IDbCommand	command = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.Text);
			
			// When the query names no table, it is set to qrySchemaColumnDefault, which changes
			// the caller's object.
			if(queryDefinition.TableName.Length == 0)
			{
				queryDefinition.TableName = "qrySchemaColumnDefault";
			}
			
			// The query writes its own SQL text and parameters into the text command before it
			// runs.
			queryDefinition.BuildCommand(command);

			return this.LoadFromCommand(dataSetFill, command);
		}

		
	}
}

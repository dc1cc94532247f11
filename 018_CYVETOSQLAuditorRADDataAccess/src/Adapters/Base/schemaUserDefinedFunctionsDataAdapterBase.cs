/*
 * Maps the schemaUserDefinedFunctions table, whose columns are listed below, to a DataSet through
 * stored procedures named gp_schemaUserDefinedFunctions_*. The constructor fixes the procedure
 * names and the table mapping, and the Add*CommandParameters overrides describe each column to the
 * commands. On its first call, Update builds the insert, update and delete commands; on later
 * calls it rebinds them to the current connection and transaction, then writes the DataSet and
 * closes the connection. Fill runs the select-all procedure, FillByQuery runs SQL text built by a
 * Query object against a view, and FillByID loads rows by key. Update and Fill add their own row
 * counts to the count from the base call they make first.
 */
using System;
using System.Data;
using System.Data.OleDb;
using System.Data.Common;
using CYVETO.SQLAuditor.RAD.Common;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
	public abstract class schemaUserDefinedFunctionsDataAdapterBase : DataAccessObject
	{
    
		#region Tablename/Fieldnames/Datatypes of Table schemaUserDefinedFunctions
		/*
		TABLE	: schemaUserDefinedFunctions
		COLUMNS :	[  0] "ID" int
					[  1] "Name" varchar
					[  2] "Owner" varchar
					[  3] "CreateDate" datetime
					[  4] "Encrypted" bit
					[  5] "IsDeterministic" bit
					[  6] "IsSchemaBound" bit
					[  7] "Type" varchar
					[  8] "SQLScript" text
		*/
		#endregion
		protected schemaUserDefinedFunctionsDataAdapterBase(DatabaseConnection dbconnection)
			: this()
		{
			// Runs after the parameterless constructor through this(), so the procedure names and
			// table mapping are already set when the given connection and its transaction are
			// attached.
			UseConnectionAndTransaction(dbconnection);
		}

       
		/// <summary>
		/// Read only by FillByID; it is protected and not readonly, so a derived class can point it
		/// at another procedure before FillByID runs.
		/// </summary>
		protected string SelectByIDCommandName = "gp_schemaUserDefinedFunctions_SelectByID";
       

		public schemaUserDefinedFunctionsDataAdapterBase()
		{
            // These names are read when Update first builds its commands and when Fill runs.
            // Changing them after the first Update does not affect the cached insert, update and
            // delete commands, because their CommandText is set only once.
            InsertCommandName = "gp_schemaUserDefinedFunctions_Insert";
            UpdateCommandName = "gp_schemaUserDefinedFunctions_Update";
            DeleteCommandName = "gp_schemaUserDefinedFunctions_Delete";
            SelectAllCommandName = "gp_schemaUserDefinedFunctions_SelectAll";

            // overrule default table/view mapping ... will be schemaUserDefinedFunctions by default
            Adapter.TableMappings.Add("Table", "schemaUserDefinedFunctions");
		}       
		
		/// <summary>
		/// Supplies the factory behind DataObjectFactory, through which every command and parameter
		/// in this class is created.
		/// </summary>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}


		/// <summary>
		/// Adds one parameter per column, each bound to the DataRow column of the same name so the
		/// adapter copies row values in at update time. String columns are sized 255, while
		/// SQLScript, a text column, gets no size. Parameters follow the base ones in column order;
		/// where the provider binds by position, as OLE DB does, this order has to match the
		/// procedure's parameter list.
		/// </summary>
		protected override void AddInsertCommandParameters(IDbCommand insertCommand)
		{
			// default parameter first
			base.AddInsertCommandParameters(insertCommand);
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ID", "ID", OleDbType.Integer));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Owner", "Owner", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@CreateDate", "CreateDate", OleDbType.DBTimeStamp));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Encrypted", "Encrypted", OleDbType.Boolean));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@IsDeterministic", "IsDeterministic", OleDbType.Boolean));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@IsSchemaBound", "IsSchemaBound", OleDbType.Boolean));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Type", "Type", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@SQLScript", "SQLScript", OleDbType.VarWChar));
		}


		protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
		{
			// default parameter first
			base.AddUpdateCommandParameters(updateCommand);
			// @IDOriginal is bound to the row's original version and @ID to its current one, so an
			// edited key reaches the procedure both ways: a row loaded with ID 5 and changed to 7
			// sends 5 and 7.
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@IDOriginal", "ID", OleDbType.Integer, DataRowVersion.Original));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ID", "ID", OleDbType.Integer));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Owner", "Owner", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@CreateDate", "CreateDate", OleDbType.DBTimeStamp));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Encrypted", "Encrypted", OleDbType.Boolean));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@IsDeterministic", "IsDeterministic", OleDbType.Boolean));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@IsSchemaBound", "IsSchemaBound", OleDbType.Boolean));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Type", "Type", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@SQLScript", "SQLScript", OleDbType.VarWChar));
		}
       
        
		/// <summary>
		/// Only the key column is sent, so the delete procedure gets nothing else from the row.
		/// </summary>
		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
		{
			// default parameter first
			base.AddDeleteCommandParameters(deleteCommand);
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ID", "ID", OleDbType.Integer));
		}
               

		public override int Update(DataSet dataSetUpdate)
		{
			// The base update runs first and its count is kept; the commands below are then
			// applied and the two counts summed.
			int rowsAffected = base.Update(dataSetUpdate);

			// Only InsertCommand is checked because this branch assigns all three commands
			// together, and the else branch relies on UpdateCommand and DeleteCommand existing
			// whenever InsertCommand does.
			if(this.AdapterCommands.InsertCommand == null)
			{				
				// The connection opened here is closed only by the finally around Adapter.Update.
				this.DbConnection.Open();

				IDbCommand insertCommand = DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
				insertCommand.CommandText = this.InsertCommandName;
				// FirstReturnedRecord makes the adapter copy the first row the procedure returns
				// back into the DataRow it just wrote.
				insertCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddInsertCommandParameters(insertCommand);
				this.AdapterCommands.InsertCommand = insertCommand;
				
				IDbCommand updateCommand = DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
				updateCommand.CommandText = this.UpdateCommandName;
				updateCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddUpdateCommandParameters(updateCommand);
				this.AdapterCommands.UpdateCommand = updateCommand;
				
				IDbCommand deleteCommand = DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
				deleteCommand.CommandText = this.DeleteCommandName;
				AddDeleteCommandParameters(deleteCommand);
				this.AdapterCommands.DeleteCommand = deleteCommand;
			}
			else
			{
				// The cached commands are kept but rebound, because the connection or transaction
				// held by DbConnection may differ from the ones they were last given.
				this.DbConnection.Open();
				this.AdapterCommands.InsertCommand.Connection = (IDbConnection) this.DbConnection.Connection;
				this.AdapterCommands.InsertCommand.Transaction = (IDbTransaction) this.DbConnection.Transaction;
				this.AdapterCommands.UpdateCommand.Connection = (IDbConnection) this.DbConnection.Connection;
				this.AdapterCommands.UpdateCommand.Transaction = (IDbTransaction) this.DbConnection.Transaction;
				this.AdapterCommands.DeleteCommand.Connection = (IDbConnection) this.DbConnection.Connection;
				this.AdapterCommands.DeleteCommand.Transaction = (IDbTransaction) this.DbConnection.Transaction;
			}
			try
			{
				// Adapter.Update sends each added, modified or deleted row through the matching
				// command. Its count of affected rows is added to the base result.
				return rowsAffected + this.Adapter.Update(dataSetUpdate);
			}
			finally
			{
				this.DbConnection.Close();
			}
		}

		public override int Fill(DataSet dataSetFill)
		{
			// Rows loaded by the base Fill are counted together with those from the select-all
			// procedure.
			int rowsAffected = base.Fill(dataSetFill);

			// get data close the connection immediately and return all rows
			// at once through the passed dataset ... no need for further processing			
			IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			selectCommand.CommandText = SelectAllCommandName;
			
			return rowsAffected + LoadFromCommand(dataSetFill, selectCommand);
		}	

		
		
		public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			// A null query is rejected before any command is created.
			if(queryDefinition == null)
			{
				throw new ArgumentNullException("queryDefinition");
			}

			// default name for SQL is default tablename (mapped to dataset table name)
			IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.Text);
			// An empty TableName is replaced with the view name. The change is written into the
			// caller's Query object and stays set for any later use of that object.
			if(queryDefinition.TableName.Length == 0)
			{
				queryDefinition.TableName = "viewschemaUserDefinedFunctions";
			}
			// BuildCommand fills selectCommand from the query definition before LoadFromCommand
			// executes it.
			queryDefinition.BuildCommand(selectCommand);	

			return LoadFromCommand(dataSetFill, selectCommand);
		}	
	
		
															
		public int FillByID(DataSet dataSetFill, int ID)
		{
			IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			selectCommand.CommandText = SelectByIDCommandName;
	
			// The key is passed here as a value rather than bound to a DataRow column, as it is in
			// the update commands.
			selectCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ID", OleDbType.Integer, ID));

			return LoadFromCommand(dataSetFill, selectCommand);
		}				

	}
}

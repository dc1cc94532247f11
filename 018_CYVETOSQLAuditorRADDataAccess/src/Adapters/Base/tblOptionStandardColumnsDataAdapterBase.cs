/*
 * Reads and writes tblOptionStandardColumns through gp_tblOptionStandardColumns_* stored
 * procedures. After each successful insert, it fetches the identity value the database generated
 * and stores it in the row's ColumnID. The constructor prepares a SELECT @@IDENTITY command and
 * subscribes to RowUpdated; during Update the adapter runs the insert and raises the event, and
 * the handler runs that query on the insert's own connection and transaction. Otherwise, Update
 * builds its insert, update and delete commands on first use, rebinds them on later calls and
 * closes the connection when done. Fill, FillByQuery and FillByColumnID load rows through the
 * select-all procedure, query-built SQL against a view, or a single key.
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
	public abstract class tblOptionStandardColumnsDataAdapterBase : DataAccessObject
	{
    
		#region Tablename/Fieldnames/Datatypes of Table tblOptionStandardColumns
		/*
		TABLE	: tblOptionStandardColumns
		COLUMNS :	[  0] "ColumnID" int
					[  1] "ColumnName" nvarchar
					[  2] "Datatype" nvarchar
					[  3] "DefaultValue" nvarchar
					[  4] "AllowNulls" bit
					[  5] "Description" nvarchar
					[  6] "WithCheck" bit
					[  7] "DataLength" int
		*/
		#endregion
		protected tblOptionStandardColumnsDataAdapterBase(DatabaseConnection dbconnection)
			: this()
		{
			// Chained through this(), so the identity command and RowUpdated subscription already
			// exist when the connection and transaction are attached.
			UseConnectionAndTransaction(dbconnection);
		}

       
		/// <summary>
		/// Read only by FillByColumnID; a derived class may reassign it before that call.
		/// </summary>
		protected string SelectByColumnIDCommandName = "gp_tblOptionStandardColumns_SelectByColumnID";
       
        // get ole db auto incremented primary key
        private IDbCommand m_GetIdentityCommand;

		public tblOptionStandardColumnsDataAdapterBase()
		{
            // Update reads these names only when it first builds its commands; Fill reads
            // SelectAllCommandName on every call.
            InsertCommandName = "gp_tblOptionStandardColumns_Insert";
            UpdateCommandName = "gp_tblOptionStandardColumns_Update";
            DeleteCommandName = "gp_tblOptionStandardColumns_Delete";
            SelectAllCommandName = "gp_tblOptionStandardColumns_SelectAll";

            // overrule default table/view mapping ... will be tblOptionStandardColumns by default
            Adapter.TableMappings.Add("Table", "tblOptionStandardColumns");

            // The identity command is built once with no connection. The handler assigns one each
            // time it runs.
            m_GetIdentityCommand = DataObjectFactory.CreateCommand(CommandType.Text);
            // @@IDENTITY returns the last identity value generated in the current session, which
            // is why it has to run on the connection that did the insert.
            m_GetIdentityCommand.CommandText = @"SELECT @@IDENTITY";

            // Once subscribed, the identity lookup runs after every insert made by any Update on
            // this instance.
            RowUpdated += new RowUpdatedEventHandler(Adapter_RowUpdated);
		}

        // after insert row event handler
        private void Adapter_RowUpdated(object sender, System.Data.Common.RowUpdatedEventArgs e)
        {
            // Only successful inserts need the new key. Updates and deletes already carry
            // ColumnID, and a row whose status is not Continue is skipped.
            if(e.Status == UpdateStatus.Continue && e.StatementType == StatementType.Insert)
            {
                // with ole db the database doesn't return anything after the insert is 
                // performed so wte have to use an extra command to get the value of the 
                // identity column like shown below.

                // use the connection from after update event
                m_GetIdentityCommand.Connection = e.Command.Connection;
                // The connection puts the query in the insert's session. The transaction has to be
                // set too, because a command on a connection with a pending local transaction must
                // be enlisted in it.
                m_GetIdentityCommand.Transaction = e.Command.Transaction;

                // add the returning value to the row passed by the event
                e.Row["ColumnID"] = int.Parse(m_GetIdentityCommand.ExecuteScalar().ToString());
                // The scalar is converted to an int through its string form, so a value with no
                // integer text makes int.Parse throw inside the update. AcceptChanges then marks
                // the row unchanged so that writing ColumnID is not left as a pending
                // modification; an insert given identity 42 ends with ColumnID 42 and RowState
                // Unchanged.
                e.Row.AcceptChanges();
            }
        }    
               		
		/// <summary>
		/// Supplies the factory behind DataObjectFactory, including the one the constructor uses
		/// for the identity command.
		/// </summary>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}


		/// <summary>
		/// ColumnID is sent on insert too, but the handler replaces the row's value with the
		/// identity once the insert succeeds. The three short text columns are sized 50 and
		/// Description 255; order follows the base parameters and must match the procedure where
		/// binding is positional.
		/// </summary>
		protected override void AddInsertCommandParameters(IDbCommand insertCommand)
		{
			// default parameter first
			base.AddInsertCommandParameters(insertCommand);
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ColumnID", "ColumnID", OleDbType.Integer));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ColumnName", "ColumnName", OleDbType.VarWChar, 50));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Datatype", "Datatype", OleDbType.VarWChar, 50));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DefaultValue", "DefaultValue", OleDbType.VarWChar, 50));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@AllowNulls", "AllowNulls", OleDbType.Boolean));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Description", "Description", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@WithCheck", "WithCheck", OleDbType.Boolean));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DataLength", "DataLength", OleDbType.Integer));
		}


		protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
		{
			// default parameter first
			base.AddUpdateCommandParameters(updateCommand);
			// @ColumnIDOriginal comes from the row's original version and @ColumnID from the
			// current one, so a row loaded with ColumnID 8 and edited to 9 sends 8 and 9.
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ColumnIDOriginal", "ColumnID", OleDbType.Integer, DataRowVersion.Original));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ColumnID", "ColumnID", OleDbType.Integer));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ColumnName", "ColumnName", OleDbType.VarWChar, 50));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Datatype", "Datatype", OleDbType.VarWChar, 50));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DefaultValue", "DefaultValue", OleDbType.VarWChar, 50));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@AllowNulls", "AllowNulls", OleDbType.Boolean));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Description", "Description", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@WithCheck", "WithCheck", OleDbType.Boolean));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DataLength", "DataLength", OleDbType.Integer));
		}
       
        
		/// <summary>
		/// Only the key column is sent to the delete procedure.
		/// </summary>
		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
		{
			// default parameter first
			base.AddDeleteCommandParameters(deleteCommand);
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ColumnID", "ColumnID", OleDbType.Integer));
		}
               

		public override int Update(DataSet dataSetUpdate)
		{
			int rowsAffected = base.Update(dataSetUpdate);

			// This branch assigns all three commands together, so a null InsertCommand means none
			// have been built yet.
			if(this.AdapterCommands.InsertCommand == null)
			{				
				this.DbConnection.Open();

				IDbCommand insertCommand = DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
				insertCommand.CommandText = this.InsertCommandName;
				// The first returned record is copied back into the row; the RowUpdated handler
				// then sets ColumnID from @@IDENTITY as well.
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
				// The cached commands are rebound so that the identity lookup, which borrows the
				// insert command's connection and transaction, uses the current ones.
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
				// Adapter.Update raises RowUpdated for each row, so the identity query runs inside
				// this call while the connection is still open.
				return rowsAffected + this.Adapter.Update(dataSetUpdate);
			}
			finally
			{
				this.DbConnection.Close();
			}
		}

		public override int Fill(DataSet dataSetFill)
		{
			// The base Fill's count is added to the count from the select-all procedure.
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
			// An empty TableName on the caller's Query is set to viewtblOptionStandardColumns and
			// stays set on that object.
			if(queryDefinition.TableName.Length == 0)
			{
				queryDefinition.TableName = "viewtblOptionStandardColumns";
			}
			// BuildCommand fills selectCommand from the query definition before LoadFromCommand
			// executes it.
			queryDefinition.BuildCommand(selectCommand);	

			return LoadFromCommand(dataSetFill, selectCommand);
		}	
	
		
															
		public int FillByColumnID(DataSet dataSetFill, int ColumnID)
		{
			IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			selectCommand.CommandText = SelectByColumnIDCommandName;
	
			// The key is passed here as a value rather than bound to a DataRow column.
			selectCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ColumnID", OleDbType.Integer, ColumnID));

			return LoadFromCommand(dataSetFill, selectCommand);
		}				

	}
}

/*
 * Reads and writes the two-column schemaVersion table through gp_schemaVersion_* stored
 * procedures, treating id and schema_ver together as what identifies a row in updates, deletes and
 * keyed reads. The constructor sets the procedure names and the table mapping. Update builds the
 * insert, update and delete commands once, rebinds them to the current connection and transaction
 * on each later call, and closes the connection after the DataSet is written. Fill loads all rows,
 * FillByQuery runs query-built SQL against a view, and FillByidAndschema_ver loads rows by both
 * values.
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
	public abstract class schemaVersionDataAdapterBase : DataAccessObject
	{
    
		#region Tablename/Fieldnames/Datatypes of Table schemaVersion
		/*
		TABLE	: schemaVersion
		COLUMNS :	[  0] "id" int
					[  1] "schema_ver" int
		*/
		#endregion
		protected schemaVersionDataAdapterBase(DatabaseConnection dbconnection)
			: this()
		{
			// Chained through this(), so the names and mapping are set before the connection and
			// transaction are attached.
			UseConnectionAndTransaction(dbconnection);
		}

       
		/// <summary>
		/// Read only by FillByidAndschema_ver; a derived class may reassign it before that call.
		/// </summary>
		protected string SelectByidAndschema_verCommandName = "gp_schemaVersion_SelectByidAndschema_ver";
       

		public schemaVersionDataAdapterBase()
		{
            // Update reads these only when it first builds its commands, so changing them
            // afterwards affects only Fill and the select-all name.
            InsertCommandName = "gp_schemaVersion_Insert";
            UpdateCommandName = "gp_schemaVersion_Update";
            DeleteCommandName = "gp_schemaVersion_Delete";
            SelectAllCommandName = "gp_schemaVersion_SelectAll";

            // overrule default table/view mapping ... will be schemaVersion by default
            Adapter.TableMappings.Add("Table", "schemaVersion");
		}       
		
		/// <summary>
		/// Supplies the factory behind DataObjectFactory for every command and parameter below.
		/// </summary>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}


		/// <summary>
		/// Both columns are bound by name to the row's current values. Being int columns, they need
		/// no size.
		/// </summary>
		protected override void AddInsertCommandParameters(IDbCommand insertCommand)
		{
			// default parameter first
			base.AddInsertCommandParameters(insertCommand);
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@id", "id", OleDbType.Integer));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@schema_ver", "schema_ver", OleDbType.Integer));
		}


		protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
		{
			// default parameter first
			base.AddUpdateCommandParameters(updateCommand);
			// Both columns are sent twice, once from the original version and once from the
			// current one, so an edit to either still carries the old pair. Changing schema_ver
			// from 3 to 4 on id 1 sends @idOriginal 1, @id 1, @schema_verOriginal 3 and
			// @schema_ver 4.
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@idOriginal", "id", OleDbType.Integer, DataRowVersion.Original));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@id", "id", OleDbType.Integer));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@schema_verOriginal", "schema_ver", OleDbType.Integer, DataRowVersion.Original));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@schema_ver", "schema_ver", OleDbType.Integer));
		}
       
        
		/// <summary>
		/// Delete sends both columns, matching the update command, which also identifies rows by
		/// the pair.
		/// </summary>
		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
		{
			// default parameter first
			base.AddDeleteCommandParameters(deleteCommand);
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@id", "id", OleDbType.Integer));
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@schema_ver", "schema_ver", OleDbType.Integer));
		}
               

		public override int Update(DataSet dataSetUpdate)
		{
			int rowsAffected = base.Update(dataSetUpdate);

			// Checking InsertCommand alone works because this branch assigns all three commands
			// together; the else branch dereferences all three.
			if(this.AdapterCommands.InsertCommand == null)
			{				
				this.DbConnection.Open();

				IDbCommand insertCommand = DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
				insertCommand.CommandText = this.InsertCommandName;
				// The first row the procedure returns is copied back into the DataRow that was
				// inserted.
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
				// Later calls reuse the cached commands but give them the connection and
				// transaction DbConnection holds now.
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
				// Closing in finally returns the connection to closed even when the adapter throws
				// partway through the rows.
				return rowsAffected + this.Adapter.Update(dataSetUpdate);
			}
			finally
			{
				this.DbConnection.Close();
			}
		}

		public override int Fill(DataSet dataSetFill)
		{
			// Rows from the base Fill and from the select-all procedure are summed into one count.
			int rowsAffected = base.Fill(dataSetFill);

			// get data close the connection immediately and return all rows
			// at once through the passed dataset ... no need for further processing			
			IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			selectCommand.CommandText = SelectAllCommandName;
			
			return rowsAffected + LoadFromCommand(dataSetFill, selectCommand);
		}	

		
		
		public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			if(queryDefinition == null)
			{
				throw new ArgumentNullException("queryDefinition");
			}

			// default name for SQL is default tablename (mapped to dataset table name)
			IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.Text);
			// An empty TableName on the caller's Query is set to viewschemaVersion, and that value
			// stays on the object.
			if(queryDefinition.TableName.Length == 0)
			{
				queryDefinition.TableName = "viewschemaVersion";
			}
			queryDefinition.BuildCommand(selectCommand);	

			return LoadFromCommand(dataSetFill, selectCommand);
		}	
	
		
													
		public int FillByidAndschema_ver(DataSet dataSetFill, int id, int schema_ver)
		{
			IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			selectCommand.CommandText = SelectByidAndschema_verCommandName;
						
			// Both values are passed as parameters in the order shown; neither is bound to a
			// DataRow column.
			selectCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@id", OleDbType.Integer, id));
			selectCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@schema_ver", OleDbType.Integer, schema_ver));

			return LoadFromCommand(dataSetFill, selectCommand);
		}				

	}
}

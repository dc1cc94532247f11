/*
 * Saves and loads rows of the qrySchemaForeignKeyColumns DataTable through named stored
 * procedures, passing seven text column values of up to 255 characters per row. The constructors
 * record the insert, update, delete and select-all procedure names and map the adapter's default
 * result table onto that DataTable. Update builds the insert, update and delete commands on its
 * first run and caches them in AdapterCommands. On later runs it only rebinds them to the current
 * connection and transaction, then opens, runs and closes the connection. Fill adds the select-all
 * rows to the base fill's count, and FillByQuery runs a text command built from a Query object.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
	// Data Adapter Strongly Typed Base qrySchemaForeignKeyColumns

	using System;
	using System.Data;
	using System.Data.OleDb;

	using global::RAD.AppFramework.QueryObjects;
	using global::RAD.AppFramework.Data;

	using CYVETO.SQLAuditor.RAD.Common;

	public abstract class qrySchemaForeignKeyColumnsDataAdapterBase : DataAccessObject
	{
		/// <summary>
		/// Chains to the parameterless constructor first, so the procedure names and table mapping
		/// are already set before the supplied connection is passed to UseConnectionAndTransaction.
		/// </summary>
		protected qrySchemaForeignKeyColumnsDataAdapterBase( DatabaseConnection dbconnection ) : this()
		{
			UseConnectionAndTransaction( dbconnection );
		}
		/// <summary>
		/// Protected and writable, so a derived class can read or replace this procedure name
		/// before it builds its own select command.
		/// </summary>
		protected string SelectByCommandName = "gp_qrySchemaForeignKeyColumns_SelectBy";

	
	
	

		public qrySchemaForeignKeyColumnsDataAdapterBase() : base()
		{
			InsertCommandName = "gp_qrySchemaForeignKeyColumns_Insert";
			UpdateCommandName = "gp_qrySchemaForeignKeyColumns_Update";
			DeleteCommandName = "gp_qrySchemaForeignKeyColumns_Delete";
			SelectAllCommandName = "gp_qrySchemaForeignKeyColumns_SelectAll";
			// Result sets that arrive under the default source name "Table" are loaded into the
			// DataTable named qrySchemaForeignKeyColumns rather than into a new table called
			// Table.
			Adapter.TableMappings.Add("Table", "qrySchemaForeignKeyColumns" );
		}

		/// <summary>
		/// Overrides the base hook so that the factory comes from CommonFactory, as in the other
		/// adapters shown here.
		/// </summary>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}


		protected override void AddInsertCommandParameters( IDbCommand insertCommand )
		{
			// The base parameters are added first, so they come before the seven column parameters
			// in the collection; each column parameter is bound to the source column of the same
			// name.
			base.AddInsertCommandParameters( insertCommand );
	
			insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@Name", "Name", OleDbType.VarWChar, 255 ) );
			insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@KeyColumn", "KeyColumn", OleDbType.VarWChar, 255 ) );
			insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@Datatype", "Datatype", OleDbType.VarWChar, 255 ) );
			insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@ReferencedKey", "ReferencedKey", OleDbType.VarWChar, 255 ) );
			insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@ReferencedTableName", "ReferencedTableName", OleDbType.VarWChar, 255 ) );
			insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@ReferencedColumn", "ReferencedColumn", OleDbType.VarWChar, 255 ) );
			insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@TableColumnDatatype", "TableColumnDatatype", OleDbType.VarWChar, 255 ) );
		
		}

		
		protected override void AddUpdateCommandParameters( IDbCommand updateCommand )
		{
			// Uses the same seven parameters as the insert and adds no original-version values, so
			// the update procedure gets only the row's column values.
			base.AddUpdateCommandParameters( updateCommand );
	
			updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@Name", "Name", OleDbType.VarWChar, 255 ) );
			updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@KeyColumn", "KeyColumn", OleDbType.VarWChar, 255 ) );
			updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@Datatype", "Datatype", OleDbType.VarWChar, 255 ) );
			updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@ReferencedKey", "ReferencedKey", OleDbType.VarWChar, 255 ) );
			updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@ReferencedTableName", "ReferencedTableName", OleDbType.VarWChar, 255 ) );
			updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@ReferencedColumn", "ReferencedColumn", OleDbType.VarWChar, 255 ) );
			updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@TableColumnDatatype", "TableColumnDatatype", OleDbType.VarWChar, 255 ) );
		
		}

		protected override void AddDeleteCommandParameters( IDbCommand deleteCommand )
		{
			// The delete command carries only what the base class adds; no column of this table is
			// bound to it.
			base.AddDeleteCommandParameters( deleteCommand );
	
	
		}

	
	
		public override int Update( DataSet dataSetUpdate )
		{
			// The base count is taken first and added to the adapter's count on return; for
			// example, 0 from the base and 3 changed rows give 3.
			int i = base.Update( dataSetUpdate );
			
			// All three commands are built together, and only when InsertCommand is still null;
			// after that they stay cached in AdapterCommands for later calls.
			if( AdapterCommands.InsertCommand == null )
			{

				DbConnection.Open();
				
				IDbCommand insertCommand = DataObjectFactory.CreateCommand( DbConnection, CommandType.StoredProcedure );
				insertCommand.CommandText = InsertCommandName;
				// FirstReturnedRecord copies the first row the procedure returns back into the
				// changed DataRow, so values filled in by the database reach the DataSet.
				insertCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddInsertCommandParameters( insertCommand );
				AdapterCommands.InsertCommand = insertCommand;

				IDbCommand updateCommand = DataObjectFactory.CreateCommand( DbConnection, CommandType.StoredProcedure );
				updateCommand.CommandText = UpdateCommandName;
				updateCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddUpdateCommandParameters( updateCommand );
				AdapterCommands.UpdateCommand = updateCommand;

				IDbCommand deleteCommand = DataObjectFactory.CreateCommand( DbConnection, CommandType.StoredProcedure );
				deleteCommand.CommandText = DeleteCommandName;
				AddDeleteCommandParameters( deleteCommand );
				AdapterCommands.DeleteCommand = deleteCommand;
			}
			else
			{
				DbConnection.Open();

				// The cached commands keep the connection and transaction they were given when
				// built, so they are pointed at DbConnection's present ones before the adapter
				// runs.
				AdapterCommands.InsertCommand.Connection = DbConnection.Connection;
				AdapterCommands.InsertCommand.Transaction = DbConnection.Transaction;

				AdapterCommands.UpdateCommand.Connection = DbConnection.Connection;
				AdapterCommands.UpdateCommand.Transaction = DbConnection.Transaction;

				AdapterCommands.DeleteCommand.Connection = DbConnection.Connection;
				AdapterCommands.DeleteCommand.Transaction = DbConnection.Transaction;

			}

			try
			{
				return i+Adapter.Update( dataSetUpdate );
			}
			finally
			{
				// Closes the connection that either branch opened, even when Adapter.Update
				// throws.
				DbConnection.Close();
			}

		}
		
		public override int Fill( DataSet dataSetFill )
		{
			// The rows loaded by the select-all procedure are added to the count from the base
			// fill.
			int i = base.Fill( dataSetFill );
			
			IDbCommand selectAllCommand = DataObjectFactory.CreateCommand( DbConnection, CommandType.StoredProcedure );
			selectAllCommand.CommandText = SelectAllCommandName;
			return i+LoadFromCommand( dataSetFill, selectAllCommand ); 
		}

		

		
		public override int FillByQuery( DataSet dataSetFill , Query queryDefinition )
		{
			if( queryDefinition == null )
				throw( new ArgumentNullException( "queryDefinition" ) );

			IDbCommand queryCommand = DataObjectFactory.CreateCommand( DbConnection, CommandType.Text );
			// A missing table name is written onto the caller's own Query object, so that object
			// keeps this default afterward.
			if( queryDefinition.TableName.Length == 0 )
				queryDefinition.TableName = "qrySchemaForeignKeyColumns";
			// BuildCommand fills in a Text command here, whereas every other command in this class
			// is a stored procedure.
			queryDefinition.BuildCommand( queryCommand );
			return LoadFromCommand( dataSetFill, queryCommand );
		}
	

	


	
	}
}

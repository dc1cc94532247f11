/*
 * Saves and loads rows of the qryScriptRuleTableMissingStandardColumns DataTable through named
 * stored procedures, passing twenty-three column parameters of its own for each inserted or
 * updated row. The constructors set the insert, update, delete and select-all procedure names and
 * map the adapter's default result table onto that DataTable. On its first call, Update builds the
 * three change commands with their parameter lists and stores them in AdapterCommands. Later calls
 * reuse those commands and only attach the current connection and transaction. Every Update opens
 * the connection before the adapter runs and closes it afterward. Fill adds the select-all rows to
 * the base count, and FillByQuery loads rows through a text command built by a Query object.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
	// Data Adapter Strongly Typed Base qryScriptRuleTableMissingStandardColumns

	using System;
	using System.Data;
	using System.Data.OleDb;

	using global::RAD.AppFramework.QueryObjects;
	using global::RAD.AppFramework.Data;

	using CYVETO.SQLAuditor.RAD.Common;

	public abstract class qryScriptRuleTableMissingStandardColumnsDataAdapterBase : DataAccessObject
	{
		/// <summary>
		/// The call to this() runs first, so the procedure names and the table mapping exist before
		/// UseConnectionAndTransaction receives the connection.
		/// </summary>
		protected qryScriptRuleTableMissingStandardColumnsDataAdapterBase( DatabaseConnection dbconnection ) : this()
		{
			UseConnectionAndTransaction( dbconnection );
		}
		/// <summary>
		/// A writable protected field, so a subclass can read or change this procedure name before
		/// it issues a select of its own.
		/// </summary>
		protected string SelectByCommandName = "gp_qryScriptRuleTableMissingStandardColumns_SelectBy";

	
	
	

		/// <summary>
		/// Sets the procedure names on the base class; Update and Fill read these when they create
		/// their commands, so any change must happen before those calls.
		/// </summary>
		public qryScriptRuleTableMissingStandardColumnsDataAdapterBase() : base()
		{
			InsertCommandName = "gp_qryScriptRuleTableMissingStandardColumns_Insert";
			UpdateCommandName = "gp_qryScriptRuleTableMissingStandardColumns_Update";
			DeleteCommandName = "gp_qryScriptRuleTableMissingStandardColumns_Delete";
			SelectAllCommandName = "gp_qryScriptRuleTableMissingStandardColumns_SelectAll";
			// Routes the default "Table" result set into the DataTable named
			// qryScriptRuleTableMissingStandardColumns, so a fill does not create a separate table
			// called Table.
			Adapter.TableMappings.Add("Table", "qryScriptRuleTableMissingStandardColumns" );
		}

		/// <summary>
		/// Returns the factory from CommonFactory, which builds the commands and parameters used
		/// throughout this class.
		/// </summary>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}


		protected override void AddInsertCommandParameters( IDbCommand insertCommand )
		{
			// The base parameters go in first; the column parameters follow in this fixed order,
			// each bound to the source column whose name matches the parameter name without the @.
			base.AddInsertCommandParameters( insertCommand );
	
			insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@ObjectOwner", "ObjectOwner", OleDbType.VarWChar, 255 ) );
			insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@ObjectName", "ObjectName", OleDbType.VarWChar, 255 ) );
			insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@ObjectType", "ObjectType", OleDbType.VarWChar, 255 ) );
			// Name, Datatype and Default_Value are sized 50, while the other text parameters are
			// sized 255.
			insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@Name", "Name", OleDbType.VarWChar, 50 ) );
			// Numeric columns such as Key, Length, Precision and Scale are bound as Integer
			// without a size.
			insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@Key", "Key", OleDbType.Integer ) );
			insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@Datatype", "Datatype", OleDbType.VarWChar, 50 ) );
			insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@Length", "Length", OleDbType.Integer ) );
			insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@Precision", "Precision", OleDbType.Integer ) );
			insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@Scale", "Scale", OleDbType.Integer ) );
			// Allow_Nulls is the only Boolean parameter; Identity and Is_RowGUID below are passed
			// as Integer.
			insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@Allow_Nulls", "Allow_Nulls", OleDbType.Boolean ) );
			insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@Default_Value", "Default_Value", OleDbType.VarWChar, 50 ) );
			insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@Default_Object", "Default_Object", OleDbType.Integer ) );
			insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@Default_Owner", "Default_Owner", OleDbType.VarWChar, 255 ) );
			insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@Rule", "Rule", OleDbType.VarWChar, 255 ) );
			insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@Rule_Owner", "Rule_Owner", OleDbType.VarWChar, 255 ) );
			insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@Identity", "Identity", OleDbType.Integer ) );
			insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@Identity_Seed", "Identity_Seed", OleDbType.Integer ) );
			insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@Identity_Increment", "Identity_Increment", OleDbType.Integer ) );
			insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@Is_RowGUID", "Is_RowGUID", OleDbType.Integer ) );
			insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@Formula", "Formula", OleDbType.VarWChar, 255 ) );
			insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@Collation", "Collation", OleDbType.VarWChar, 255 ) );
			insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@Description", "Description", OleDbType.VarWChar, 255 ) );
			insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@Order", "Order", OleDbType.Integer ) );
		
		}

		
		protected override void AddUpdateCommandParameters( IDbCommand updateCommand )
		{
			// Repeats the insert list exactly, with the same sizes and types and no
			// original-version parameters, so the update procedure receives only the row's column
			// values.
			base.AddUpdateCommandParameters( updateCommand );
	
			updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@ObjectOwner", "ObjectOwner", OleDbType.VarWChar, 255 ) );
			updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@ObjectName", "ObjectName", OleDbType.VarWChar, 255 ) );
			updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@ObjectType", "ObjectType", OleDbType.VarWChar, 255 ) );
			updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@Name", "Name", OleDbType.VarWChar, 50 ) );
			updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@Key", "Key", OleDbType.Integer ) );
			updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@Datatype", "Datatype", OleDbType.VarWChar, 50 ) );
			updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@Length", "Length", OleDbType.Integer ) );
			updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@Precision", "Precision", OleDbType.Integer ) );
			updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@Scale", "Scale", OleDbType.Integer ) );
			updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@Allow_Nulls", "Allow_Nulls", OleDbType.Boolean ) );
			updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@Default_Value", "Default_Value", OleDbType.VarWChar, 50 ) );
			updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@Default_Object", "Default_Object", OleDbType.Integer ) );
			updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@Default_Owner", "Default_Owner", OleDbType.VarWChar, 255 ) );
			updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@Rule", "Rule", OleDbType.VarWChar, 255 ) );
			updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@Rule_Owner", "Rule_Owner", OleDbType.VarWChar, 255 ) );
			updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@Identity", "Identity", OleDbType.Integer ) );
			updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@Identity_Seed", "Identity_Seed", OleDbType.Integer ) );
			updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@Identity_Increment", "Identity_Increment", OleDbType.Integer ) );
			updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@Is_RowGUID", "Is_RowGUID", OleDbType.Integer ) );
			updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@Formula", "Formula", OleDbType.VarWChar, 255 ) );
			updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@Collation", "Collation", OleDbType.VarWChar, 255 ) );
			updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@Description", "Description", OleDbType.VarWChar, 255 ) );
			updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@Order", "Order", OleDbType.Integer ) );
		
		}

		protected override void AddDeleteCommandParameters( IDbCommand deleteCommand )
		{
			// Only the base class's parameters reach the delete procedure; this class adds none.
			base.AddDeleteCommandParameters( deleteCommand );
	
	
		}

	
	
		public override int Update( DataSet dataSetUpdate )
		{
			// The base Update runs before the commands are prepared, and its count is added to the
			// adapter's count on return.
			int i = base.Update( dataSetUpdate );
			
			// A null InsertCommand is the only sign that the commands have not been built yet; the
			// update and delete commands are created in the same branch.
			if( AdapterCommands.InsertCommand == null )
			{

				DbConnection.Open();
				
				IDbCommand insertCommand = DataObjectFactory.CreateCommand( DbConnection, CommandType.StoredProcedure );
				insertCommand.CommandText = InsertCommandName;
				// With FirstReturnedRecord, the first row the insert procedure returns overwrites
				// the matching values in the DataRow that was inserted.
				insertCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddInsertCommandParameters( insertCommand );
				AdapterCommands.InsertCommand = insertCommand;

				IDbCommand updateCommand = DataObjectFactory.CreateCommand( DbConnection, CommandType.StoredProcedure );
				updateCommand.CommandText = UpdateCommandName;
				// The update command gets the same write-back as the insert, so a row returned by
				// the update procedure refreshes the edited DataRow.
				updateCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddUpdateCommandParameters( updateCommand );
				AdapterCommands.UpdateCommand = updateCommand;

				IDbCommand deleteCommand = DataObjectFactory.CreateCommand( DbConnection, CommandType.StoredProcedure );
				deleteCommand.CommandText = DeleteCommandName;
				// No UpdatedRowSource is set on the delete command, so it keeps the command's
				// default.
				AddDeleteCommandParameters( deleteCommand );
				AdapterCommands.DeleteCommand = deleteCommand;
			}
			else
			{
				DbConnection.Open();

				// The cached commands are re-attached to the connection and transaction in use
				// now, so this Update's changes run on the current transaction rather than on an
				// earlier one.
				AdapterCommands.InsertCommand.Connection = DbConnection.Connection;
				AdapterCommands.InsertCommand.Transaction = DbConnection.Transaction;

				AdapterCommands.UpdateCommand.Connection = DbConnection.Connection;
				AdapterCommands.UpdateCommand.Transaction = DbConnection.Transaction;

				AdapterCommands.DeleteCommand.Connection = DbConnection.Connection;
				AdapterCommands.DeleteCommand.Transaction = DbConnection.Transaction;

			}

			// The try starts only after the connection is open, so the finally block closes a
			// connection that one of the branches above has opened.
			try
			{
				return i+Adapter.Update( dataSetUpdate );
			}
			finally
			{
				DbConnection.Close();
			}

		}
		
		public override int Fill( DataSet dataSetFill )
		{
			// Returns the base fill's row count plus the count from the select-all procedure.
			int i = base.Fill( dataSetFill );
			
			IDbCommand selectAllCommand = DataObjectFactory.CreateCommand( DbConnection, CommandType.StoredProcedure );
			// A new select command is created on each call instead of being cached like the change
			// commands.
			selectAllCommand.CommandText = SelectAllCommandName;
			return i+LoadFromCommand( dataSetFill, selectAllCommand ); 
		}

		

		
		public override int FillByQuery( DataSet dataSetFill , Query queryDefinition )
		{
			// A null query is rejected at once, before any command is created.
			if( queryDefinition == null )
				throw( new ArgumentNullException( "queryDefinition" ) );

			IDbCommand queryCommand = DataObjectFactory.CreateCommand( DbConnection, CommandType.Text );
			// Defaults the query to the qryScriptRuleTableMissingStandardColumns name when none is
			// set; this change stays on the caller's Query instance.
			if( queryDefinition.TableName.Length == 0 )
				queryDefinition.TableName = "qryScriptRuleTableMissingStandardColumns";
			// The Query object writes its own SQL into the Text command, which LoadFromCommand
			// then runs into dataSetFill.
			queryDefinition.BuildCommand( queryCommand );
			return LoadFromCommand( dataSetFill, queryCommand );
		}
	

	


	
	}
}

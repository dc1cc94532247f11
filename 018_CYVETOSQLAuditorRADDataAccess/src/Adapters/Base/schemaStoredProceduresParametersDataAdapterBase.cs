/*
 * Saves and loads rows of the schemaStoredProceduresParameters DataTable, whose rows are keyed by
 * the pair ID and ParameterName. Insert, update and delete go through stored procedures. The three
 * change commands are built on the first Update, cached, and on later calls rebound to the current
 * connection and transaction. The update command sends both the original and the current values of
 * the key pair, and the delete command binds the pair itself. Reads go through the select-all
 * procedure, a keyed select for one ID and ParameterName, or a Query object that defaults to the
 * viewschemaStoredProceduresParameters source.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
	// Data Adapter Strongly Typed Base schemaStoredProceduresParameters

	using System;
	using System.Data;
	using System.Data.OleDb;

	using global::RAD.AppFramework.QueryObjects;
	using global::RAD.AppFramework.Data;

	using CYVETO.SQLAuditor.RAD.Common;

	public abstract class schemaStoredProceduresParametersDataAdapterBase : DataAccessObject
	{
		/// <summary>
		/// Runs the parameterless constructor before applying the supplied connection, so the names
		/// and table mapping are in place first.
		/// </summary>
		protected schemaStoredProceduresParametersDataAdapterBase( DatabaseConnection dbconnection ) : this()
		{
			UseConnectionAndTransaction( dbconnection );
		}
		/// <summary>
		/// Holds the keyed select procedure that FillByIDAndParameterName runs; because the field
		/// is writable, a subclass can point that method at another procedure.
		/// </summary>
		protected string SelectByIDAndParameterNameCommandName = "gp_schemaStoredProceduresParameters_SelectByIDAndParameterName";

	
	
	

		public schemaStoredProceduresParametersDataAdapterBase() : base()
		{
			InsertCommandName = "gp_schemaStoredProceduresParameters_Insert";
			UpdateCommandName = "gp_schemaStoredProceduresParameters_Update";
			DeleteCommandName = "gp_schemaStoredProceduresParameters_Delete";
			SelectAllCommandName = "gp_schemaStoredProceduresParameters_SelectAll";
			// Rows from the default "Table" result set load into the
			// schemaStoredProceduresParameters DataTable.
			Adapter.TableMappings.Add("Table", "schemaStoredProceduresParameters" );
		}

		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}


		protected override void AddInsertCommandParameters( IDbCommand insertCommand )
		{
			// After the base parameters, Order comes second and the key pair ID and ParameterName
			// sit around it; OutputParameter is the only Boolean.
			base.AddInsertCommandParameters( insertCommand );
	
			insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@ID", "ID", OleDbType.Integer ) );
			insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@Order", "Order", OleDbType.Integer ) );
			insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@ParameterName", "ParameterName", OleDbType.VarWChar, 255 ) );
			insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@ParameterType", "ParameterType", OleDbType.VarWChar, 255 ) );
			insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@ParameterLength", "ParameterLength", OleDbType.Integer ) );
			insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@OutputParameter", "OutputParameter", OleDbType.Boolean ) );
		
		}

		
		protected override void AddUpdateCommandParameters( IDbCommand updateCommand )
		{
			base.AddUpdateCommandParameters( updateCommand );
	
			// Original-version parameters carry the key as it was before editing. For example, if
			// ParameterName changes from "@old" to "@new" on ID 7, the procedure receives
			// @IDOriginal 7, @ID 7, @ParameterNameOriginal "@old" and @ParameterName "@new".
			updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@IDOriginal", "ID", OleDbType.Integer, DataRowVersion.Original ) );

			updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@ID", "ID", OleDbType.Integer ) );
			updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@ParameterNameOriginal", "ParameterName", OleDbType.VarWChar, 255, DataRowVersion.Original ) );

			updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@ParameterName", "ParameterName", OleDbType.VarWChar, 255 ) );
			// Order is placed after the key pairs here, unlike the insert command, so the two
			// parameter lists are not in the same order.
			updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@Order", "Order", OleDbType.Integer ) );
			updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@ParameterType", "ParameterType", OleDbType.VarWChar, 255 ) );
			updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@ParameterLength", "ParameterLength", OleDbType.Integer ) );
			updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@OutputParameter", "OutputParameter", OleDbType.Boolean ) );
		
		}

		protected override void AddDeleteCommandParameters( IDbCommand deleteCommand )
		{
			base.AddDeleteCommandParameters( deleteCommand );
	
			// Unlike the update command, the delete command binds ID and ParameterName without an
			// explicit row version.
			deleteCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@ID", "ID", OleDbType.Integer ) );
			deleteCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@ParameterName", "ParameterName", OleDbType.VarWChar, 255 ) );
	
		}

	
	
		public override int Update( DataSet dataSetUpdate )
		{
			// The base count is added to the adapter's count on return.
			int i = base.Update( dataSetUpdate );
			
			// The commands are built only once, while InsertCommand is null; after that this
			// branch is skipped and the cached commands are reused.
			if( AdapterCommands.InsertCommand == null )
			{

				DbConnection.Open();
				
				IDbCommand insertCommand = DataObjectFactory.CreateCommand( DbConnection, CommandType.StoredProcedure );
				insertCommand.CommandText = InsertCommandName;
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

				// The cached commands are re-attached to the current connection and transaction
				// before each run.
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
				// Runs after Adapter.Update returns or throws, closing the connection opened
				// above.
				DbConnection.Close();
			}

		}
		
		public override int Fill( DataSet dataSetFill )
		{
			// Adds the count from the select-all procedure to the count from the base fill.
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
			// An empty TableName defaults to viewschemaStoredProceduresParameters, not to the
			// DataTable name used in the table mapping, and the default stays on the caller's
			// Query.
			if( queryDefinition.TableName.Length == 0 )
				queryDefinition.TableName = "viewschemaStoredProceduresParameters";
			queryDefinition.BuildCommand( queryCommand );
			return LoadFromCommand( dataSetFill, queryCommand );
		}
	
		
		/// <summary>
		/// Loads the rows for one ID and ParameterName pair. The two arguments are bound as input
		/// values rather than source columns, and the method returns what LoadFromCommand returns,
		/// without the base fill count that Fill adds.
		/// </summary>
		public int FillByIDAndParameterName( DataSet dataSetFill , System.Int32 ID, System.String ParameterName)
		{
			IDbCommand selectByCommand = DataObjectFactory.CreateCommand( DbConnection, CommandType.StoredProcedure );
			selectByCommand.CommandText = SelectByIDAndParameterNameCommandName;
			selectByCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@ID", OleDbType.Integer, ID ) );
			selectByCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter( "@ParameterName", OleDbType.VarWChar, 255, ParameterName ) );
			return LoadFromCommand( dataSetFill, selectByCommand );
		}
		


	
	}
}

/*
 * Maps rows of a "schemaColumns" DataSet table to stored procedures that insert, update, delete
 * and select all column-metadata rows, and to a text query over a view for filtered reads. The
 * constructors set the procedure names and the table mapping. The Add*CommandParameters methods
 * describe how each DataRow column binds to a procedure parameter. Update builds the three save
 * commands once, caches them in AdapterCommands, and on later calls only rebinds them to the
 * current connection and transaction. Fill and FillByQuery each create a fresh select command and
 * hand it to LoadFromCommand; Fill adds the base class's count to the result, FillByQuery does
 * not.
 */
using System;
using System.Data;
using System.Data.OleDb;
using System.Data.SqlClient;
using System.Xml.Serialization;
using System.ComponentModel;
using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;
namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
	/// <summary>
	/// Base Data Adapter for schemaColumnsDataAccessObject
	/// </summary>
	public abstract class schemaColumnsDataAdapterBase : DataAccessObject
	{
		/// <summary>
		/// This is a base constructor. It will use the existing connection and transaction.
		/// </summary>
		/// <param name="dbconnection">A DatabaseConnection that has already been established</param>
		protected schemaColumnsDataAdapterBase( DatabaseConnection dbconnection ) : this() 
		{
			// The chained this() call runs first, so the procedure names and table mapping are
			// already set when the given connection and transaction are attached.
			UseConnectionAndTransaction( dbconnection );
		}

		protected string SelectByCommandName = "gp_schemaColumns_SelectBy";

        public schemaColumnsDataAdapterBase()
		{
			// Set the stored procedures
			InsertCommandName = "gp_schemaColumns_Insert";
			UpdateCommandName = "gp_schemaColumns_Update";
			DeleteCommandName = "gp_schemaColumns_Delete";
			SelectAllCommandName = "gp_schemaColumns_SelectAll";
			
            
			// An ADO.NET DataAdapter names its first result set "Table" by default. This mapping
			// sends loaded rows into a DataTable named "schemaColumns" and makes
			// Adapter.Update(DataSet) read pending changes from that same table. A DataSet whose
			// rows sit under another table name is not saved by Update.
			Adapter.TableMappings.Add("Table", "schemaColumns");
		}
		
		/// <summary>
		///  Function to create the SqlDataObjectFactory to support the data access
		/// </summary>
		/// <returns>SqlDataObjectFactory the transaction to perform the operation</returns>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			// The choice of factory is left to CommonFactory. The OleDbType values passed to
			// CreateCommandParameter below go to whatever factory it returns.
			return CommonFactory.CreateDataObjectFactory();
		}

		/// <summary>
		///  Function to set the parameters
		/// </summary>
		/// <params name="IDbCommand">datbase command that will need the parameters</params>
		protected override void AddInsertCommandParameters( IDbCommand insertCommand ) 
		{
			// The base parameters are added before the column parameters, so any that the
			// framework defines come first in the collection.
			base.AddInsertCommandParameters( insertCommand );
			
             
        
           // Each call binds a procedure parameter to the DataRow column named by the second
           // argument, with an OleDb type and, for strings, a size of 255. When Adapter.Update
           // inserts an Added row, it copies that column's value into the parameter. The same 28
           // parameters appear in AddUpdateCommandParameters, so a new table column has to be
           // added in both methods and to both procedures.
           insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@ObjectOwner", "ObjectOwner", OleDbType.VarWChar, 255 ) );
           insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@ObjectName", "ObjectName", OleDbType.VarWChar, 255 ) );
           insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 255 ) );
           insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@ObjectType", "ObjectType", OleDbType.VarWChar, 255 ) );
           insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@Key", "Key", OleDbType.Boolean ) );
           insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@Datatype", "Datatype", OleDbType.VarWChar, 255 ) );
           insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@Length", "Length", OleDbType.Integer ) );
           insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@Precision", "Precision", OleDbType.Integer ) );
           insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@Scale", "Scale", OleDbType.Integer ) );
           insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@Allow_Nulls", "Allow_Nulls", OleDbType.Boolean ) );
           insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@Default_Value", "Default_Value", OleDbType.VarWChar, 255 ) );
           insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@Default_Object", "Default_Object", OleDbType.Boolean ) );
           insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@Default_Owner", "Default_Owner", OleDbType.VarWChar, 255 ) );
           insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@Rule", "Rule", OleDbType.VarWChar, 255 ) );
           insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@Rule_Owner", "Rule_Owner", OleDbType.VarWChar, 255 ) );
           insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@Identity", "Identity", OleDbType.Boolean ) );
           insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@Identity_Seed", "Identity_Seed", OleDbType.Integer ) );
           insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@Identity_Increment", "Identity_Increment", OleDbType.Integer ) );
           insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@Is_RowGUID", "Is_RowGUID", OleDbType.Boolean ) );
           insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@Formula", "Formula", OleDbType.VarWChar, 255 ) );
           insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@Collation", "Collation", OleDbType.VarWChar, 255 ) );
           insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@Description", "Description", OleDbType.VarWChar, 255 ) );
           insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@Order", "Order", OleDbType.Integer ) );
           insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@RecCount", "RecCount", OleDbType.Integer ) );
           insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@UniqueCount", "UniqueCount", OleDbType.Integer ) );
           // UniquePercentage is bound as SmallInt, a 16-bit integer, while the counts around it
           // use Integer, so its value must stay within the 16-bit range.
           insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@UniquePercentage", "UniquePercentage", OleDbType.SmallInt ) );
           insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@IsClusteredIndexCandidate", "IsClusteredIndexCandidate", OleDbType.Boolean ) );
           insertCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@EmptyNotNULLStringCount", "EmptyNotNULLStringCount", OleDbType.Integer ) );
			
		}
		
		/// <summary>
		///  Function to set the parameters
		/// </summary>
		/// <params name="IDbCommand">datbase command that will need the parameters</params>
		protected override void AddUpdateCommandParameters( IDbCommand updateCommand ) 
		{
			// As with insert, the base parameters go in first and the column parameters follow in
			// the same order.
			base.AddUpdateCommandParameters( updateCommand );
			
             
        
           // Only current row values are bound here, with no Original-version parameter. The
           // update procedure therefore receives ObjectOwner, ObjectName and Name as edited; if
           // one of them changed, the procedure gets only the new value.
           updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@ObjectOwner", "ObjectOwner", OleDbType.VarWChar, 255 ) );
           updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@ObjectName", "ObjectName", OleDbType.VarWChar, 255 ) );
           updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 255 ) );
           updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@ObjectType", "ObjectType", OleDbType.VarWChar, 255 ) );
           updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@Key", "Key", OleDbType.Boolean ) );
           updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@Datatype", "Datatype", OleDbType.VarWChar, 255 ) );
           updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@Length", "Length", OleDbType.Integer ) );
           updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@Precision", "Precision", OleDbType.Integer ) );
           updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@Scale", "Scale", OleDbType.Integer ) );
           updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@Allow_Nulls", "Allow_Nulls", OleDbType.Boolean ) );
           updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@Default_Value", "Default_Value", OleDbType.VarWChar, 255 ) );
           updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@Default_Object", "Default_Object", OleDbType.Boolean ) );
           updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@Default_Owner", "Default_Owner", OleDbType.VarWChar, 255 ) );
           updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@Rule", "Rule", OleDbType.VarWChar, 255 ) );
           updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@Rule_Owner", "Rule_Owner", OleDbType.VarWChar, 255 ) );
           updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@Identity", "Identity", OleDbType.Boolean ) );
           updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@Identity_Seed", "Identity_Seed", OleDbType.Integer ) );
           updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@Identity_Increment", "Identity_Increment", OleDbType.Integer ) );
           updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@Is_RowGUID", "Is_RowGUID", OleDbType.Boolean ) );
           updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@Formula", "Formula", OleDbType.VarWChar, 255 ) );
           updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@Collation", "Collation", OleDbType.VarWChar, 255 ) );
           updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@Description", "Description", OleDbType.VarWChar, 255 ) );
           updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@Order", "Order", OleDbType.Integer ) );
           updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@RecCount", "RecCount", OleDbType.Integer ) );
           updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@UniqueCount", "UniqueCount", OleDbType.Integer ) );
           updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@UniquePercentage", "UniquePercentage", OleDbType.SmallInt ) );
           updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@IsClusteredIndexCandidate", "IsClusteredIndexCandidate", OleDbType.Boolean ) );
           updateCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@EmptyNotNULLStringCount", "EmptyNotNULLStringCount", OleDbType.Integer ) );
			
		}
		
		/// <summary>
		///  Function to set the parameters
		/// </summary>
		/// <params name="IDbCommand">datbase command that will need the parameters</params>
		protected override void AddDeleteCommandParameters( IDbCommand deleteCommand ) 
		{
			// The owner, object and column name identify the row for the delete procedure.
			base.AddDeleteCommandParameters( deleteCommand );
			deleteCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@ObjectOwner", "ObjectOwner", OleDbType.VarWChar, 255 ) );
			deleteCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@ObjectName", "ObjectName", OleDbType.VarWChar, 255 ) );
			deleteCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 255 ) );
			
		}
		
		#region Table Access Methods
		
		/// <summary>
		///  Base Save Method which saves the data for the dataSetSave.
		/// </summary>
		/// <param name="DataSet">Data set that will be saved to the database.</param>	
		/// <returns></returns>
		public override int Update(DataSet dataSetUpdate)
		{
			// The base class's count is kept, and the number of rows this adapter saves is added
			// to it below.
			int iReturn = base.Update( dataSetUpdate );

             // The commands are set up lazily. All three are created together on the first call,
             // so a null InsertCommand means none of them exist yet, and a non-null one means the
             // update and delete commands exist too.
             if ( AdapterCommands.InsertCommand == null )
			{
				// The connection is opened here in this branch and in the else branch, and closed
				// only in the finally block after Adapter.Update.
				DbConnection.Open();

			    IDbCommand insertCommand = DataObjectFactory.CreateCommand( DbConnection, CommandType.StoredProcedure );
			    insertCommand.CommandText = InsertCommandName;
			    // FirstReturnedRecord makes ADO.NET copy the first row the procedure returns back
			    // into the DataRow it just inserted, so values set on the server appear in the
			    // DataSet.
			    insertCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
			    AddInsertCommandParameters( insertCommand );
			    AdapterCommands.InsertCommand = insertCommand;
				
				IDbCommand updateCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				updateCommand.CommandText = UpdateCommandName;
				// The update command uses the same refresh, so a modified row is overwritten with
				// the first row the update procedure returns.
				updateCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddUpdateCommandParameters( updateCommand );
				AdapterCommands.UpdateCommand = updateCommand;

			    IDbCommand deleteCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			    deleteCommand.CommandText = DeleteCommandName;
			    AddDeleteCommandParameters( deleteCommand );
			    AdapterCommands.DeleteCommand = deleteCommand;
			    
			}
			else
			{
				// On later calls the cached commands still point at the connection and transaction
				// they last used. Each one is rebound here so the save runs on the adapter's
				// current connection and transaction. This matters because the derived class
				// shares one static Instance that may be used with different connections.
				DbConnection.Open();
			    AdapterCommands.InsertCommand.Connection = DbConnection.Connection;
			    AdapterCommands.InsertCommand.Transaction = DbConnection.Transaction;
				AdapterCommands.UpdateCommand.Connection = DbConnection.Connection;
			    AdapterCommands.UpdateCommand.Transaction = DbConnection.Transaction;
				AdapterCommands.DeleteCommand.Connection = DbConnection.Connection;
			    AdapterCommands.DeleteCommand.Transaction = DbConnection.Transaction;
			}
			
			try
			{
                // DataAdapter.Update runs the insert, update or delete command for each Added,
                // Modified or Deleted row in the mapped table and returns the number of rows it
                // changed. For example, two edits and one deletion give 3, which is added to the
                // base count.
                iReturn += Adapter.Update(dataSetUpdate);
			}
			finally
			{
				// Closing in finally releases the connection even when a procedure fails, and the
				// exception still propagates to the caller.
				DbConnection.Close();
			}

            return iReturn;
		}
		
		/// <summary>
		///  Base Load All Method orders by the default order
		/// </summary>
		/// <param name="DataSet">Allows the clients to continue to build on the same dataset</param>
		public override int Fill(DataSet dataSetFill)
		{
			// The base class's count comes first. A new stored-procedure command is then built on
			// every call, unlike the cached save commands in Update.
			int iReturn = base.Fill(dataSetFill);
			
			IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			selectCommand.CommandText = SelectAllCommandName;
			
			// The result is the base count plus whatever LoadFromCommand reports for the
			// select-all procedure.
			return iReturn + LoadFromCommand(dataSetFill, selectCommand);
		}
		
		/// <summary>
		///  Base Select by Query to allow the user to pass in the Query
		/// object which represents a where clause
		/// </summary>
		/// <param name="DataSet">Allows the clients to continue to build on the same dataset</param>
		/// <param name="Query">Object which tells the adapter what data to retrieve</param>
		public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			if(queryDefinition == null)
			{
				// A null query fails at once, before any command is created.
				throw new ArgumentNullException("queryDefinition");
			}
						
			// This is a text command because the Query object writes SQL text into it rather than
			// naming a procedure.
			IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.Text);
			
			// Unless they specify a table use the 
			// default View
			if (queryDefinition.TableName.Length == 0)
			{
				// An empty TableName ("") falls back to the default view. The assignment changes
				// the caller's Query object, so that query keeps "viewschemaColumns" if it is
				// reused. Unlike Fill, this method does not call the base FillByQuery, so it
				// returns only LoadFromCommand's count.
				queryDefinition.TableName = "viewschemaColumns";
			}
		
			// Have the Query Command Build itself 
			queryDefinition.BuildCommand(selectCommand);
	
			// Load the dataset
			return LoadFromCommand(dataSetFill,selectCommand);
		}		
		#endregion
		
	}
}

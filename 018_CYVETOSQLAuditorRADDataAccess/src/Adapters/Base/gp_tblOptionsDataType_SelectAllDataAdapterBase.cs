/*
 * Moves rows between a DataSet table named gp_tblOptionsDataType_SelectAll and the database, using
 * named stored procedures and text queries built from a Query object. The constructor sets the
 * procedure names and the table mapping, and hooks the row-updated event. Update builds the
 * insert, update and delete commands on its first call and reuses them afterwards, each time
 * binding them to the connection and transaction DbConnection currently holds. After each
 * successful insert, the handler reads the new identity back into the row's DataTypeID. Fill,
 * FillByQuery and FillByDataTypeID each build one select command and pass it to LoadFromCommand.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
  using System;
  using System.Data;
	using System.Data.OleDb;
	using System.Data.SqlClient;
	using global::RAD.AppFramework;
	using global::RAD.AppFramework.Data;
	using global::RAD.AppFramework.QueryObjects;

	/// <summary>
	///		Summary description for gp_tblOptionsDataType_SelectAllDataAdapterBase.
	/// </summary>
	public abstract class gp_tblOptionsDataType_SelectAllDataAdapterBase: DataAccessObject
	{

		//Manages access to the db
		private IDbCommand m_GetIdentityCommand;

		/// <summary>
		/// Delegates to CommonFactory on every call and keeps nothing itself.
		/// </summary>
		override protected DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CYVETO.SQLAuditor.RAD.Common.CommonFactory.CreateDataObjectFactory();

		}
        
		//For sharing existing db connection
		protected gp_tblOptionsDataType_SelectAllDataAdapterBase(DatabaseConnection dbconnection) : this()
		{

			// This runs after the chained parameterless constructor, so the command names, table
			// mapping and RowUpdated handler already exist when the shared connection and
			// transaction are adopted.
			this.UseConnectionAndTransaction(dbconnection);

		}

        /// <summary>
        /// Names the procedure FillByDataTypeID runs; it is protected and writable, so a subclass
        /// can point it at another procedure.
        /// </summary>
        protected string SelectByDataTypeIDCommandName = "gp_gp_tblOptionsDataType_SelectAll_SelectByDataTypeID";
        
		public gp_tblOptionsDataType_SelectAllDataAdapterBase()
		{
			// Update reads the three write names when it first builds its commands, and Fill reads
			// SelectAllCommandName.
			InsertCommandName = "gp_gp_tblOptionsDataType_SelectAll_Insert";
			UpdateCommandName = "gp_gp_tblOptionsDataType_SelectAll_Update";
			DeleteCommandName = "gp_gp_tblOptionsDataType_SelectAll_Delete";
			SelectAllCommandName = "gp_gp_tblOptionsDataType_SelectAll_SelectAll";


			// DataAdapter loads results into a source table called "Table" by default; this
			// mapping puts them into a DataTable named gp_tblOptionsDataType_SelectAll instead,
			// and Update uses the same mapping to find the rows to send.
			Adapter.TableMappings.Add("Table", "gp_tblOptionsDataType_SelectAll");

			// Created once here with no connection; the RowUpdated handler attaches it to each
			// insert's connection and transaction before running it.
			m_GetIdentityCommand = this.DataObjectFactory.CreateCommand(CommandType.Text);
			m_GetIdentityCommand.CommandText = "SELECT @@IDENTITY";

			// Subscribed once per instance; the handler runs after every row the adapter sends.
			this.RowUpdated +=new RowUpdatedEventHandler(Adapter_RowUpdated);

		}  
			
		private void Adapter_RowUpdated(object sender, System.Data.Common.RowUpdatedEventArgs e)
		{
			// Only a successful insert needs the generated key; updates, deletes and failed rows
			// pass through unchanged.
			if (e.Status == UpdateStatus.Continue && e.StatementType == StatementType.Insert) 
			{	//If inserting a new row, will query for new ID and populate row
				// Running on the insert's own connection and transaction keeps the identity query
				// in the same session, where @@IDENTITY holds the value that insert generated.
				m_GetIdentityCommand.Connection = e.Command.Connection;
				m_GetIdentityCommand.Transaction = e.Command.Transaction;
				// The scalar goes through its string form, so any numeric type the server returns
				// parses the same way; an identity of 17 becomes DataTypeID 17.
				e.Row["DataTypeID"] = int.Parse(m_GetIdentityCommand.ExecuteScalar().ToString());
				// Assigning DataTypeID leaves a pending edit on the row; accepting changes makes
				// the assigned key the row's original value.
				e.Row.AcceptChanges();
			}
		}
		
		/// <summary>
		/// The base parameters are added first; each parameter here is bound to the DataRow column
		/// of the same name, so an insert sends the row's current values.
		/// </summary>
		override protected void AddInsertCommandParameters(IDbCommand insertCommand)
		{
			
			base.AddInsertCommandParameters(insertCommand);

			//DataTypeID - SqlDbType.Int
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DataTypeID", "DataTypeID", OleDbType.Integer));

			//Name - SqlDbType.VarWChar
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 32));

			//DataLength - SqlDbType.SmallInt
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DataLength", "DataLength", OleDbType.SmallInt));

			//Changeable - SqlDbType.Bit
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Changeable", "Changeable", OleDbType.Boolean));


		}

		override protected void AddUpdateCommandParameters(IDbCommand updateCommand)
		{
            
			base.AddUpdateCommandParameters(updateCommand);

 	//		DataTypeIDOriginal - SqlDbTypeConstants.Int
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DataTypeIDOriginal", "DataTypeID", OleDbType.Integer, DataRowVersion.Original));

			//DataTypeID
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DataTypeID", "DataTypeID", OleDbType.Integer));


			//Name
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 32));

			//DataLength
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DataLength", "DataLength", OleDbType.SmallInt));

			//Changeable
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Changeable", "Changeable", OleDbType.Boolean));


		}
        
		/// <summary>
		/// Only DataTypeID is bound after the base parameters, so the key alone identifies the row
		/// to delete.
		/// </summary>
		override protected void AddDeleteCommandParameters(IDbCommand deleteCommand)
		{
			base.AddDeleteCommandParameters(deleteCommand);
			
//			DataTypeIDOriginal
            deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DataTypeID", "DataTypeID", OleDbType.Integer));

		}

  

		
		/// <summary>
		/// Returns the base count plus the rows the adapter changed; a base count of 0 and 3
		/// changed rows returns 3.
		/// </summary>
		public override int Update(DataSet dataSetUpdate)
		{	
			
			//Call base method to set the number of records affected
			int affectedRows = base.Update(dataSetUpdate);
        
			// A null InsertCommand means no commands exist yet; once built they stay on
			// AdapterCommands, so later calls take the else branch.
			if (this.AdapterCommands.InsertCommand == null)
			{	//Need to use default insert, update, and delete commands
				// The connection is opened here and closed only in the finally block below.
				this.DbConnection.Open();
                
				this.AdapterCommands.InsertCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				this.AdapterCommands.InsertCommand.CommandText = InsertCommandName;
				// FirstReturnedRecord copies the first row the procedure returns back into the
				// DataRow, so values the database computes reach the DataSet.
				this.AdapterCommands.InsertCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
                  
				AddInsertCommandParameters(this.AdapterCommands.InsertCommand);
 
				this.AdapterCommands.UpdateCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				this.AdapterCommands.UpdateCommand.CommandText = UpdateCommandName;
				this.AdapterCommands.UpdateCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
                
				AddUpdateCommandParameters(this.AdapterCommands.UpdateCommand);
                 
				
				this.AdapterCommands.DeleteCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				this.AdapterCommands.DeleteCommand.CommandText = DeleteCommandName;
                 
				AddDeleteCommandParameters(this.AdapterCommands.DeleteCommand);


                
			}
			else
			{	//Need to share connection and transaction
				// The cached commands keep their parameters and are pointed at the connection and
				// transaction DbConnection holds now, so writes join a shared transaction when one
				// is set.
				this.DbConnection.Open();
				this.AdapterCommands.InsertCommand.Connection = (System.Data.IDbConnection)this.DbConnection.Connection;
				this.AdapterCommands.InsertCommand.Transaction = (System.Data.IDbTransaction)this.DbConnection.Transaction;
				
				this.AdapterCommands.UpdateCommand.Connection = (System.Data.IDbConnection)this.DbConnection.Connection;
				this.AdapterCommands.UpdateCommand.Transaction = (System.Data.IDbTransaction)this.DbConnection.Transaction;

				this.AdapterCommands.DeleteCommand.Connection = (System.Data.IDbConnection)this.DbConnection.Connection;
				this.AdapterCommands.DeleteCommand.Transaction = (System.Data.IDbTransaction)this.DbConnection.Transaction;
			}
			
			
			//Execute the insert, update, and delete commands, adding the # of records affected
			try
			{
				// Runs the insert, update or delete command for each changed row in the mapped
				// table.
				affectedRows = affectedRows + Adapter.Update(dataSetUpdate);
			}
			finally
			{
				// Closing in finally releases the connection even when a row fails and Update
				// throws.
				this.DbConnection.Close();
			}
			
			return affectedRows;

		}

		public override int Fill(System.Data.DataSet dataSetFill)
		{
			
			//Call base method to set the number of records affected
			int affectedRows = base.Fill(dataSetFill);

			//SelectAll
			IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			selectCommand.CommandText = SelectAllCommandName;
								
			// Adds the base count to the number of rows the SelectAll procedure loads.
			return affectedRows + LoadFromCommand(dataSetFill, selectCommand);
			
		
		}
		
		public override int FillByQuery(System.Data.DataSet dataSetFill, Query queryDefinition)
		{
			// Rejects null before any command is created.
			if (queryDefinition == null)
			{
				throw new ArgumentNullException("queryDefinition");
				 
			}

			IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.Text);
			
			//If the table name is empty, default to this table
			if (queryDefinition.TableName.Length == 0)
			{
				// This writes to the caller's Query object, so the default table name stays on it
				// after the call.
				queryDefinition.TableName = "gp_tblOptionsDataType_SelectAll";
			}
			
			//Set the command text from the DataDefinition 
			queryDefinition.BuildCommand(selectCommand);
		
      
			// No base count is added here, unlike Fill; the result is only what this query loads.
			return LoadFromCommand(dataSetFill, selectCommand);
		}

        public int FillByDataTypeID(System.Data.DataSet dataSetFill, int DataTypeID)
        {

            IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
            selectCommand.CommandText = SelectByDataTypeIDCommandName;

            // The id is passed as a fixed value rather than bound to a column, because no DataRow
            // is involved.
            selectCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DataTypeID", OleDbType.Integer, DataTypeID));

            return LoadFromCommand(dataSetFill, selectCommand);
        }
    }
}

using System;
using System.Data;
using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;
using System.Data.OleDb;


namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
	/// <summary>
	/// Abstract base class providing all Data access methods for the viewtblOptionStandardDescriptions list
	/// </summary>
	public abstract class viewtblOptionStandardDescriptionsDataAdapterBase : global::RAD.AppFramework.Data.DataAccessObject
	{
		#region "Constructors"

		/// <summary>
		/// Constructor taking an existing DatabaseConnection, which may already have an 
		/// open transaction. The base constructor is then called to initializes the Select, Insert, Update and Delete
		/// Commands to use the viewtblOptionStandardDescriptionsList FK
		/// </summary>
		/// <param name="dbconnection"></param>
		protected viewtblOptionStandardDescriptionsDataAdapterBase(DatabaseConnection dbconnection): this()
		{
			// this() has already set the command names and the identity hook. Only after that is
			// the caller's connection and transaction adopted.
			UseConnectionAndTransaction(dbconnection);
		}
            
		#endregion

		#region "Constants"
		protected string SelectByIDCommandName = "gp_viewtblOptionStandardDescriptions_SelectByID";
		#endregion
        
		#region "C'tors"
        
		/// <summary>
		/// This initializes the Select, Insert, Update and Delete
		/// Commands to use the viewtblOptionStandardDescriptionsList FK
		/// </summary>
		public viewtblOptionStandardDescriptionsDataAdapterBase()
		{
			InsertCommandName = "gp_viewtblOptionStandardDescriptions_Insert"; 
			UpdateCommandName = "gp_viewtblOptionStandardDescriptions_Update";
			DeleteCommandName = "gp_viewtblOptionStandardDescriptions_Delete";
			SelectAllCommandName = "gp_viewtblOptionStandardDescriptions_SelectAll";
			this.Adapter.TableMappings.Add("Table","viewtblOptionStandardDescriptions");
			m_GetIdentityCommand = DataObjectFactory.CreateCommand(CommandType.Text);
			m_GetIdentityCommand.CommandText = "SELECT @@IDENTITY";
			// After each row is sent, the handler copies the new identity into that row.
			this.RowUpdated +=new RowUpdatedEventHandler(Adapter_RowUpdated);
		}

		#endregion

		#region Identity Handling Code
		private IDbCommand m_GetIdentityCommand;

		private void Adapter_RowUpdated(object sender, System.Data.Common.RowUpdatedEventArgs e)
		{
			// Only successful inserts are handled. Updates, deletes and failed rows leave the row
			// as it is.
			if(e.Status == UpdateStatus.Continue && e.StatementType == StatementType.Insert)
			{
				// The identity query must run on the connection that did the insert. @@IDENTITY is
				// kept per connection in SQL Server.
				m_GetIdentityCommand.Connection = e.Command.Connection;
				m_GetIdentityCommand.Transaction = e.Command.Transaction;
				// The scalar is read through its text form. For example, a returned 42 becomes
				// "42" and then the int 42.
				e.Row["ID"] = int.Parse(m_GetIdentityCommand.ExecuteScalar().ToString());
				// This marks the row unchanged, so setting ID here is not treated as a new pending
				// edit.
				e.Row.AcceptChanges();
			}
		}
		#endregion

		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}

		protected override void AddInsertCommandParameters(IDbCommand insertCommand)
		{
			base.AddInsertCommandParameters(insertCommand);
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ID",                 "ID",                 OleDbType.Integer    ));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@StandardName",       "StandardName",       OleDbType.VarWChar   , 50));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Description",        "Description",        OleDbType.VarWChar));
		}
            
		protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
		{
			base.AddUpdateCommandParameters(updateCommand);
			// The original ID picks the row to change, while @ID carries the value that may be
			// new.
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@IDOriginal",         "ID",                 OleDbType.Integer, DataRowVersion.Original ));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ID",                 "ID",                 OleDbType.Integer    ));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@StandardName",       "StandardName",       OleDbType.VarWChar   , 50));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Description",        "Description",        OleDbType.VarWChar));
		}
            
		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
		{
			base.AddDeleteCommandParameters(deleteCommand);
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ID",                 "ID",                 OleDbType.Integer    ));
		}

		#region "Data Access Methods"
        
		/// <summary>
		/// Override of the standard update method which initializes the Insert, Update and Delete
		/// Commands to use the viewtblOptionStandardDescriptionsList FK
		/// </summary>
		public override int Update(DataSet dataSetUpdate)
		{
			// The base class update runs first, and its count is added to this adapter's count.
			int returnValue = base.Update(dataSetUpdate);

			// Commands are built on the first Update only. Later calls reuse them and just rebind
			// them to the current connection and transaction.
			if ( AdapterCommands.InsertCommand == null )
			{
				DbConnection.Open();

				IDbCommand SelectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				SelectCommand.CommandText = InsertCommandName;
				// The first record returned by the procedure is copied back into the DataRow.
				SelectCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddInsertCommandParameters(SelectCommand);
				AdapterCommands.InsertCommand = SelectCommand;

				SelectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				SelectCommand.CommandText = UpdateCommandName;
				SelectCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddUpdateCommandParameters(SelectCommand);
				AdapterCommands.UpdateCommand = SelectCommand;

				SelectCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				SelectCommand.CommandText = DeleteCommandName;
				AddDeleteCommandParameters(SelectCommand);
				AdapterCommands.DeleteCommand = SelectCommand;
			}
			else
			{
				DbConnection.Open();

				AdapterCommands.InsertCommand.Connection = (IDbConnection) DbConnection.Connection;
				AdapterCommands.InsertCommand.Transaction = (IDbTransaction) DbConnection.Transaction;
				AdapterCommands.UpdateCommand.Connection = (IDbConnection) DbConnection.Connection;
				AdapterCommands.UpdateCommand.Transaction = (IDbTransaction) DbConnection.Transaction;
				AdapterCommands.DeleteCommand.Connection = (IDbConnection) DbConnection.Connection;
				AdapterCommands.DeleteCommand.Transaction = (IDbTransaction) DbConnection.Transaction;
			}

			try
			{
				// The return value is the base count plus the rows this adapter changed.
				returnValue = returnValue + Adapter.Update(dataSetUpdate);
			}
			finally
			{
				// The connection is closed even when Adapter.Update throws.
				DbConnection.Close();
			}

			return returnValue;
		}
        
		/// <summary>
		/// Public Method: Fill
		/// Overloaded.  Populates a Dataset with data from the database that match the 
		/// selection criteria.
		/// </summary>
		/// <param name="dataSetFill">A DataSet to fill with records.</param>
		/// <returns>int indicating number of rows affected by Command execution.</returns>
		/// <remarks>
		/// This method creates the SelectCommand from scratch, it is up to the
		/// user to provide the name of the stored procedure to used as SelectByIDCommandName.
		/// </remarks>
		public override int Fill(DataSet dataSetFill)
		{
			int returnValue = base.Fill(dataSetFill);

			// All rows come from SelectAllCommandName. They are added after whatever base.Fill
			// loaded, and the counts are summed.
			IDbCommand cmdSelect = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
            
			cmdSelect.CommandText = this.SelectAllCommandName;

			returnValue = returnValue + LoadFromCommand(dataSetFill, cmdSelect);

			return returnValue;
		}

		/// <summary>
		/// Fills a dataset with a list of viewtblOptionStandardDescriptions objects based on a query definition.
		/// </summary>
		/// <param name="dataSetFill">Dataset to be filled</param>
		/// <param name="queryDefinition">Query definition</param>
		/// <returns></returns>
		public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			// A null query is rejected here, before its TableName is read.
			if (queryDefinition == null)
				throw new System.ArgumentNullException("queryDefinition");

			IDbCommand cmdSelect = DataObjectFactory.CreateCommand(DbConnection, CommandType.Text);
			// An empty TableName means the default view is used.
			if (queryDefinition.TableName.Length == 0)
			queryDefinition.TableName = "viewtblOptionStandardDescriptions";
			queryDefinition.BuildCommand(cmdSelect);


			return LoadFromCommand(dataSetFill, cmdSelect);;
		}
        
		/// <summary>
		/// Public Method: FillByID
		/// Populates a Dataset with data from the database that match the 
		/// within the FKs controller.
		/// </summary>
		/// <param name="dataSetFill">A DataSet to fill with records.</param>
		/// <param name="ID">ID</param>
		/// <returns>int indicating number of rows affected by Command execution.</returns>
        
		public int FillByID(DataSet dataSetFill, int ID)
		{
			IDbCommand cmdSelect = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
            
			cmdSelect.CommandText = SelectByIDCommandName;
			// ID is sent as an Integer parameter to the SelectByID procedure.
			cmdSelect.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ID", OleDbType.Integer, ID));

			return LoadFromCommand(dataSetFill, cmdSelect);;
		}
		#endregion
	}
}

using System;
using System.Data;
using System.Data.OleDb;

using RAD.AppFramework.QueryObjects;
using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.Common;

using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
	/// <summary>
	/// Strongly-typed data adapter that wraps a .NET IDataAdapter object and implements all database commands required to manage the collection of tblOptionsDataType objects
	/// </summary>
	public abstract class tblOptionsDataTypeDataAdapterBase : DataAccessObject
	{
    /// <summary>
    /// Each instance has its own command, and each insert rebinds its connection.
    /// </summary>
    private IDbCommand m_GetIdentityCommand;

		#region Constructor
		/// <summary>
		/// Initializes a new instance of the data access object using the predefined connection and transaction objects provided by the calling object
		/// </summary>
    protected tblOptionsDataTypeDataAdapterBase(DatabaseConnection dbconnection) : this()
		{
			this.UseConnectionAndTransaction(dbconnection);
		}

    #region variables
    protected string SelectByDataTypeIDCommandName = "gp_tblOptionsDataType_SelectByDataTypeID";
    #endregion

    /// <summary>
    /// Initializes a new instance of the data access object
    /// </summary>
    public tblOptionsDataTypeDataAdapterBase()
    {
      InsertCommandName = "gp_tblOptionsDataType_Insert";
      UpdateCommandName = "gp_tblOptionsDataType_Update";
      DeleteCommandName = "gp_tblOptionsDataType_Delete";
      SelectAllCommandName = "gp_tblOptionsDataType_SelectAll";
      Adapter.TableMappings.Add("Table", "tblOptionsDataType");
      // SELECT @@IDENTITY returns the last identity value made on the same connection. For that
      // reason it must run on the insert command's connection before anything else inserts.
      m_GetIdentityCommand = DataObjectFactory.CreateCommand(System.Data.CommandType.Text);
      m_GetIdentityCommand.CommandText = "SELECT @@IDENTITY";
      // The handler is hooked up in the constructor, so every instance fetches the generated key
      // after each insert.
      RowUpdated += new RowUpdatedEventHandler(Adapter_RowUpdated);
    }
    #endregion

    #region methods
    /// <summary>
    /// After a successful insert this writes the key the database generated into DataTypeID. For
    /// example, if the server assigns 17, the row in the data set now holds 17 in place of its
    /// temporary value.
    /// </summary>
    private void Adapter_RowUpdated(object sender, System.Data.Common.RowUpdatedEventArgs e)
    {
      // Only inserts that succeeded are handled here. Updates and deletes already carry their key,
      // and a failed row has no new identity.
      if (e.Status == System.Data.UpdateStatus.Continue && e.StatementType == System.Data.StatementType.Insert)
      {
        m_GetIdentityCommand.Connection = e.Command.Connection;
        m_GetIdentityCommand.Transaction = e.Command.Transaction;
        e.Row["DataTypeID"] = int.Parse(m_GetIdentityCommand.ExecuteScalar().ToString());
        // AcceptChanges marks the row unchanged, so setting the key does not make it look modified
        // and get sent again as an update.
        e.Row.AcceptChanges();
      }
    }

    protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
    {
      return CommonFactory.CreateDataObjectFactory();
    }
		
		protected override void AddInsertCommandParameters(IDbCommand insertCommand)
		{
			base.AddInsertCommandParameters(insertCommand);
			// DataTypeID is passed on insert too, but the stored value is then replaced by the
			// @@IDENTITY result in Adapter_RowUpdated.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DataTypeID", "DataTypeID", OleDbType.Integer));
			// Name is limited to 32 characters, and DataLength is a SmallInt with a maximum of
			// 32767.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 32));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DataLength", "DataLength", OleDbType.SmallInt));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Changeable", "Changeable", OleDbType.Boolean));
      }
		
		protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
		{
			base.AddUpdateCommandParameters(updateCommand);
			// The Original key finds the row to change, so DataTypeID itself can be updated as
			// well.
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DataTypeIDOriginal", "DataTypeID", OleDbType.Integer, System.Data.DataRowVersion.Original));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DataTypeID", "DataTypeID", OleDbType.Integer));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 32));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DataLength", "DataLength", OleDbType.SmallInt));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Changeable", "Changeable", OleDbType.Boolean));
      }
		
		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
		{
			base.AddDeleteCommandParameters(deleteCommand);
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DataTypeID", "DataTypeID", OleDbType.Integer));
		}

    public override int Update(DataSet dataSetUpdate)
		{
			int rowsAffected = base.Update(dataSetUpdate);
			// Create insert, update and delete commands
			if (this.AdapterCommands.InsertCommand == null)
			{
				// The commands are built once and cached. Later calls only rebind their connection
				// and transaction.
				this.DbConnection.Open();
				
				// Insert command
				IDbCommand command;
				command = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
				command.CommandText = this.InsertCommandName;
				command.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				this.AddInsertCommandParameters(command);
				this.AdapterCommands.InsertCommand = command;
				
				command = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
				command.CommandText = this.UpdateCommandName;
				command.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				this.AddUpdateCommandParameters(command);
				this.AdapterCommands.UpdateCommand = command;
				
				command = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
				command.CommandText = this.DeleteCommandName;
				this.AddDeleteCommandParameters(command);
				this.AdapterCommands.DeleteCommand = command;
			}
			else
			{
				this.DbConnection.Open();
				this.AdapterCommands.InsertCommand.Connection = (IDbConnection)this.DbConnection.Connection;
				this.AdapterCommands.InsertCommand.Transaction = (IDbTransaction)this.DbConnection.Transaction;
				this.AdapterCommands.UpdateCommand.Connection = (IDbConnection)this.DbConnection.Connection;
				this.AdapterCommands.UpdateCommand.Transaction = (IDbTransaction)this.DbConnection.Transaction;
				this.AdapterCommands.DeleteCommand.Connection = (IDbConnection)this.DbConnection.Connection;
				this.AdapterCommands.DeleteCommand.Transaction = (IDbTransaction)this.DbConnection.Transaction;
			}
			// The connection is always closed here, whether or not the update succeeds.
			try
			{
				return (rowsAffected + this.Adapter.Update(dataSetUpdate));
			}
			finally
			{
				this.DbConnection.Close();
			}
		}
		#endregion

		#region fill methods
    /// <summary>Fills a DataSet with the all tblOptionsDataType objects</summary>
		/// <param name="dataSetFill">The DataSet that is to be filled with object data</param>
		/// <returns>
		/// <p>Integer indicating the number of rows placed into the DataSet</p>
		/// </returns>
		public override int Fill(DataSet dataSetFill)
		{
			int rowsFilled = base.Fill(dataSetFill);
			IDbCommand command = DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
			command.CommandText = SelectAllCommandName;
			return rowsFilled + LoadFromCommand(dataSetFill, command);
		}

    /// <summary>Fills a DataSet with the tblOptionsDataType objects that match the supplied query parameters</summary>
    /// <param name="dataSetFill">The DataSet that is to be filled with object data</param>
    /// <param name="queryDefinition">The QueryDefinition instance that defines the query properties that are to be used to select objects</param>
    /// <returns>
    /// <p>Integer indicating the number of rows placed into the DataSet</p>
    /// </returns>
    public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
    {
      if (queryDefinition == null)
      {
        throw new ArgumentNullException("queryDefinition");
      }

      IDbCommand command = DataObjectFactory.CreateCommand(this.DbConnection, CommandType.Text);
      // A query with no table name falls back to viewtblOptionsDataType. The caller's query object
      // is changed as well.
      if (queryDefinition.TableName.Length == 0)
      {
        queryDefinition.TableName = "viewtblOptionsDataType";
      }
      queryDefinition.BuildCommand(command);
      return LoadFromCommand(dataSetFill, command);
    }

		/// <summary>
		/// Loads the single data type with this key.
		/// </summary>
		public int FillByDataTypeID(DataSet dataSetFill, System.Int32 DataTypeID)
    {
         IDbCommand command = DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
         command.CommandText = SelectByDataTypeIDCommandName;
         command.Parameters.Add(DataObjectFactory.CreateCommandParameter("@DataTypeID", OleDbType.Integer, DataTypeID));
         return LoadFromCommand(dataSetFill, command);
    }
	#endregion
}
}

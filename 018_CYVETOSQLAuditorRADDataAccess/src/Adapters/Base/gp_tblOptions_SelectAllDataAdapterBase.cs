using System;
using System.Data;
using System.Data.OleDb;
using System.Data.SqlClient;

using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;

using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
	///<summary>
	/// Base class for the <see cref="gp_tblOptions_SelectAllDataAdapter"/> class.
	///</summary>
	public abstract class gp_tblOptions_SelectAllDataAdapterBase : DataAccessObject
	{

		#region Constructors

		/// <summary>
		/// Default constructor.
		/// </summary>
		public gp_tblOptions_SelectAllDataAdapterBase()
		{

      // These names carry a doubled "gp_" prefix, so each must match a stored procedure of exactly
      // that name.
      InsertCommandName = "gp_gp_tblOptions_SelectAll_Insert";
      UpdateCommandName = "gp_gp_tblOptions_SelectAll_Update";
      DeleteCommandName = "gp_gp_tblOptions_SelectAll_Delete";
      SelectAllCommandName = "gp_gp_tblOptions_SelectAll_SelectAll";

			// Result sets named "Table" are mapped into the gp_tblOptions_SelectAll table of the
			// DataSet.
			Adapter.TableMappings.Add("Table", "gp_tblOptions_SelectAll");
		
		}

    /// <summary>
    /// Constructor which uses an existing connection.
    /// </summary>
    /// <param name="dbconnection">The existing database connection.</param>
    protected gp_tblOptions_SelectAllDataAdapterBase(DatabaseConnection dbconnection): this()
    {
      UseConnectionAndTransaction(dbconnection);
    }
		#endregion

    /// <summary>
    /// The name of the stored procedure command for selecting by the primary key.
    /// </summary>
    protected string SelectByOptionIDCommandName = "gp_gp_tblOptions_SelectAll_SelectByOptionID";

		#region Protected Members

    /// <summary>
    /// Creates the <see cref="DatabaseAccessObjectFactory"/> for the Data Access Object.
    /// </summary>
    protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
    {
      return CommonFactory.CreateDataObjectFactory();
    }
		
		///<summary>
		/// Called to create custom command parameters for the insert command.
		///</summary>
		///<param name="insertCommand"> Populated Insert.</param>
    protected override void AddInsertCommandParameters(IDbCommand insertCommand)
		{
			base.AddInsertCommandParameters(insertCommand);

      insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@OptionID", "OptionID", OleDbType.VarWChar, 50));
      // No size is given for OptionValue, unlike OptionID, which is limited to 50 characters.
      insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@OptionValue", "OptionValue", OleDbType.VarWChar));
		}

		///<summary>
		/// Called to create custom command parameters for the update command.
		///</summary>
		///<param name="updateCommand"> Populated Update.</param>
    protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
		{
			base.AddUpdateCommandParameters(updateCommand);

      // The original OptionID locates the existing row while the current OptionID carries the new
      // value, so an option can be renamed; both refer to the same column, in different row
      // versions.
      updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@OptionIDOriginal", "OptionID", OleDbType.VarWChar, 50, DataRowVersion.Original));
      updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@OptionID", "OptionID", OleDbType.VarWChar, 50));
      updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@OptionValue", "OptionValue", OleDbType.VarWChar));
		}

		///<summary>
		/// Called to create custom command parameters for the delete command.
		///</summary>
		///<param name="deleteCommand"> Populated Delete.</param>
    protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
		{
			base.AddDeleteCommandParameters(deleteCommand);

      // OptionID alone identifies the row to delete, so it serves as the key.
      deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@OptionID", "OptionID", OleDbType.VarWChar, 50));
		}

    /// <summary>
    /// This method is called to update all the data in the attached <see cref="DataSet"/> with any recent changes. 
    /// This implementation first ensures that the SQL commands have been initialised
    /// for the InsertCommand, UpdateCommand, and DeleteCommand.
    /// </summary>
    /// <param name="dataSetUpdate"></param>
    /// <returns></returns>
    public override int Update(DataSet dataSetUpdate)
    {
      int totalRecordsAffected = base.Update (dataSetUpdate);
      // All three commands are created on the first call only; after that the cached commands are
      // rebound to the current connection and transaction.
      if (AdapterCommands.InsertCommand == null)
      {
        DbConnection.Open();
 
        // Create the Insert Command
        IDbCommand insertCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
        insertCommand.CommandText = InsertCommandName;
        // The first row returned by the procedure is copied back into the inserted DataRow.
        insertCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
        AddInsertCommandParameters(insertCommand);
        AdapterCommands.InsertCommand = insertCommand;

        // Create the Update Command
        IDbCommand updateCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
        updateCommand.CommandText = UpdateCommandName;
        updateCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
        AddUpdateCommandParameters(updateCommand);
        AdapterCommands.UpdateCommand = updateCommand;

        // Create the Delete Command
        IDbCommand deleteCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
        deleteCommand.CommandText = DeleteCommandName;
        AddDeleteCommandParameters(deleteCommand);
        AdapterCommands.DeleteCommand = deleteCommand;
      } 
      else 
      {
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
        // The connection opened above is always closed in the finally block, even when
        // Adapter.Update throws.
        return totalRecordsAffected + Adapter.Update (dataSetUpdate);
      } 
      finally 
      {
        DbConnection.Close();
      }
    }

		#endregion Protected Members

		#region Public Members

    /// <summary>
    /// Implements the <see cref="DataAccessObject.Fill"/> method, calling the database by executing 
    /// the stored procedure specified by the <see cref="SelectAllCommandName"/> member.
    /// </summary>
    public override int Fill(DataSet dataSetFill)
		{
      int totalRecordsAffected = base.Fill(dataSetFill);
      IDbCommand selectAllCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
      selectAllCommand.CommandText = SelectAllCommandName;
      return  totalRecordsAffected + LoadFromCommand(dataSetFill, selectAllCommand);
		}

    /// <summary>
    /// Implements the <see cref="DataAccessObject.FillByQuery"/> method by calling <see cref="DataAccessObject.LoadFromCommand"/> with 
    /// an <see cref="IDbCommand"/> which has been generated from the specified <see cref="Query"/>.
    /// </summary>
    /// <param name="dataSetFill">The <see cref="DataSet"/> to fill.</param>
    /// <param name="queryDefinition">The <see cref="Query"/> definition to build the command from.</param>
    /// <returns>The number of records which were returned by the query.</returns>
    public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
    {
      if(queryDefinition == null)
        throw (new ArgumentNullException("queryDefinition"));

      IDbCommand queryCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.Text);
      // An empty TableName is replaced with the mapped table name, which changes the caller's
      // Query object.
      if(queryDefinition.TableName.Length == 0)
        queryDefinition.TableName = "gp_tblOptions_SelectAll";

      queryDefinition.BuildCommand(queryCommand);
		
      return LoadFromCommand(dataSetFill, queryCommand);
    }
		
    /// <summary>
    /// Fills the supplied <see cref="DataSet"/> with the record matching the given primary key. 
    /// </summary>
    /// <param name="dataSetFill">The <see cref="DataSet"/> to fill.</param>
    /// <returns>The number of records returned by the call.</returns>
    public int FillByOptionID(DataSet dataSetFill, string OptionID)
    {
      // Execute the appropriate SQL
      IDbCommand selectByCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
      selectByCommand.CommandText = SelectByOptionIDCommandName;

      // The value is passed as given, and an OptionID longer than 50 characters is held to the
      // declared size.
      selectByCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@OptionID", OleDbType.VarWChar, 50, OptionID));

      return LoadFromCommand(dataSetFill, selectByCommand);
    }


		#endregion

	}
}

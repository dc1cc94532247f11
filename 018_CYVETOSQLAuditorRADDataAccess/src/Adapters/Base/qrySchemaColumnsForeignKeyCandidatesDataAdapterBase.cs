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
	/// Base class for the <see cref="qrySchemaColumnsForeignKeyCandidatesDataAdapter"/> class.
	///</summary>
	public abstract class qrySchemaColumnsForeignKeyCandidatesDataAdapterBase : DataAccessObject
	{

		#region Constructors

		/// <summary>
		/// Default constructor.
		/// </summary>
		public qrySchemaColumnsForeignKeyCandidatesDataAdapterBase()
		{

      // These four names are read later when the commands are built, so a rename here must match
      // the stored procedure names in the database.
      InsertCommandName = "gp_qrySchemaColumnsForeignKeyCandidates_Insert";
      UpdateCommandName = "gp_qrySchemaColumnsForeignKeyCandidates_Update";
      DeleteCommandName = "gp_qrySchemaColumnsForeignKeyCandidates_Delete";
      SelectAllCommandName = "gp_qrySchemaColumnsForeignKeyCandidates_SelectAll";

			// Result sets arrive under the default name "Table"; this mapping routes them into the
			// qrySchemaColumnsForeignKeyCandidates table of the DataSet, and a fill or update
			// against any other table name would not reach it.
			Adapter.TableMappings.Add("Table", "qrySchemaColumnsForeignKeyCandidates");
		
		}

    /// <summary>
    /// Constructor which uses an existing connection.
    /// </summary>
    /// <param name="dbconnection">The existing database connection.</param>
    protected qrySchemaColumnsForeignKeyCandidatesDataAdapterBase(DatabaseConnection dbconnection): this()
    {
      // This runs after the default constructor, so the procedure names and table mapping are
      // already in place when the shared connection and transaction are taken over.
      UseConnectionAndTransaction(dbconnection);
    }
		#endregion

    /// <summary>
    /// The name of the stored procedure command for selecting by the primary key.
    /// </summary>
    protected string SelectByCommandName = "gp_qrySchemaColumnsForeignKeyCandidates_SelectBy";

		#region Protected Members

    /// <summary>
    /// Creates the <see cref="DatabaseAccessObjectFactory"/> for the Data Access Object.
    /// </summary>
    protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
    {
      // Every adapter and reader here gets its factory from CommonFactory, so all of them build
      // the same kind of connection, command and parameter.
      return CommonFactory.CreateDataObjectFactory();
    }
		
		///<summary>
		/// Called to create custom command parameters for the insert command.
		///</summary>
		///<param name="insertCommand"> Populated Insert.</param>
    protected override void AddInsertCommandParameters(IDbCommand insertCommand)
		{
			// The base parameters go first so that the custom ones follow them in the command's
			// parameter order.
			base.AddInsertCommandParameters(insertCommand);

      // Each parameter binds a stored procedure argument to the DataSet column of the same name;
      // OleDb parameters bind by position, so this order must match the order of the procedure's
      // arguments.
      insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@enabled", "enabled", OleDbType.SmallInt));
      insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ForeignKeyTable", "ForeignKeyTable", OleDbType.VarWChar, 255));
      insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ForeignKeyColumn", "ForeignKeyColumn", OleDbType.VarWChar, 255));
      insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ForeignKeyDatatype", "ForeignKeyDatatype", OleDbType.VarWChar, 255));
      insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReferencedTableColumnDatatype", "ReferencedTableColumnDatatype", OleDbType.VarWChar, 255));
      insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectOwner", "ObjectOwner", OleDbType.VarWChar, 255));
      insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TableIndexCount", "TableIndexCount", OleDbType.Integer));
      insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Key", "Key", OleDbType.Boolean));
		}

		///<summary>
		/// Called to create custom command parameters for the update command.
		///</summary>
		///<param name="updateCommand"> Populated Update.</param>
    protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
		{
			// No original-version key parameter is added here, so the update procedure receives
			// only current values and must locate the row from them.
			base.AddUpdateCommandParameters(updateCommand);

      updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@enabled", "enabled", OleDbType.SmallInt));
      updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ForeignKeyTable", "ForeignKeyTable", OleDbType.VarWChar, 255));
      updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ForeignKeyColumn", "ForeignKeyColumn", OleDbType.VarWChar, 255));
      updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ForeignKeyDatatype", "ForeignKeyDatatype", OleDbType.VarWChar, 255));
      updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReferencedTableColumnDatatype", "ReferencedTableColumnDatatype", OleDbType.VarWChar, 255));
      updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectOwner", "ObjectOwner", OleDbType.VarWChar, 255));
      updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TableIndexCount", "TableIndexCount", OleDbType.Integer));
      updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Key", "Key", OleDbType.Boolean));

		}

		///<summary>
		/// Called to create custom command parameters for the delete command.
		///</summary>
		///<param name="deleteCommand"> Populated Delete.</param>
    protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
		{
			// No key parameter is added, so the delete procedure is called with only what the base
			// supplies.
			base.AddDeleteCommandParameters(deleteCommand);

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
      // The base result is added to this adapter's own count, so the return value is the sum of
      // both updates.
      int totalRecordsAffected = base.Update (dataSetUpdate);
      // The three commands are built together on the first call, so a non-null insert command is
      // taken to mean the update and delete commands exist as well.
      if (AdapterCommands.InsertCommand == null)
      {
        // The connection is opened before the commands are bound, and the finally block below
        // closes it whether the update succeeds or fails.
        DbConnection.Open();
 
        // Create the Insert Command
        IDbCommand insertCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
        insertCommand.CommandText = InsertCommandName;
        // Values in the first row returned by the procedure are copied back into the DataRow, so
        // values set by the database appear in the DataSet after the insert.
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
        // The delete command keeps the default UpdatedRowSource, since a deleted row has nothing
        // to refresh.
        AddDeleteCommandParameters(deleteCommand);
        AdapterCommands.DeleteCommand = deleteCommand;
      } 
      else 
      {
        DbConnection.Open();

        // Later calls rebind the cached commands, so they follow whatever connection and
        // transaction are current at that moment.
        AdapterCommands.InsertCommand.Connection = DbConnection.Connection;
        AdapterCommands.InsertCommand.Transaction = DbConnection.Transaction;


        AdapterCommands.UpdateCommand.Connection = DbConnection.Connection;
        AdapterCommands.UpdateCommand.Transaction = DbConnection.Transaction;


        AdapterCommands.DeleteCommand.Connection = DbConnection.Connection;
        AdapterCommands.DeleteCommand.Transaction = DbConnection.Transaction;
      }
      
      try 
      {
        // The adapter runs insert, update or delete for each changed row, and the count it returns
        // is added to the base count.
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
      // The base fill runs first and its row count is added to the count from the select-all
      // procedure.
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
      // The null check has to come before TableName is read below.
      if(queryDefinition == null)
        throw (new ArgumentNullException("queryDefinition"));

      IDbCommand queryCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.Text);
      // An empty TableName is replaced by the mapped table name, which changes the caller's Query
      // object as a side effect.
      if(queryDefinition.TableName.Length == 0)
        queryDefinition.TableName = "qrySchemaColumnsForeignKeyCandidates";

      queryDefinition.BuildCommand(queryCommand);
		
      return LoadFromCommand(dataSetFill, queryCommand);
    }
		

		#endregion
	}
}

using System;
using System.ComponentModel;
using System.Data;
using System.Data.SqlClient;

namespace CYVETO.SQLAuditor.RAD.Data
{
	/// <summary>
	///		Passive Data Access Class for the Stored Procedure 'gp_schemaColumns_SelectAll'.
	/// </summary>
	public partial class gp_schemaColumns_SelectAll
	{
		#region private members

		/// <summary>
		/// Private member to hold mData 'sqlConIn' for method 'in_gp_schemaColumns_SelectAll'.
		/// </summary>
		private SqlConnection sqlConIn;
		/// <summary>
		/// Private member to hold mData 'trnIn' for method 'in_gp_schemaColumns_SelectAll'.
		/// </summary>
		private SqlTransaction trnIn;


		#endregion

		#region constructor/destructor

		/// <summary>
		///		Constructor that Identifies the connection for the Stored Procedured in question.
		/// </summary>
		public gp_schemaColumns_SelectAll()
		{
		}

		/// <summary>
		///		Identifies the connection for the Stored Procedured in question.
		/// </summary>
		/// <returns>
		///		A Populated Dataset with the following results:
		///		Populate the Dataset gp_schemaColumns_SelectAllDataSet
		/// <example>
		///		<code>
		///		DataSet ds = new DataSet();
		///		gp_schemaColumns_SelectAll myRAD = new gp_schemaColumns_SelectAll();
		///		ds = myRAD.ExecuteDataSet();
		///		</code>
		///	</example>
		/// </returns>
		public gp_schemaColumns_SelectAllDataSet ExecuteDataSet()
		{
			//Call the gp_schemaColumns_SelectAll that returns a Data Reader.
			SqlDataReader reader = ExecuteReader();

			// create a new type data set
			gp_schemaColumns_SelectAllDataSet ds = new gp_schemaColumns_SelectAllDataSet();
			// Get the schema of the dataset
			ds.EnforceConstraints = false;
			// populate the dataset
			ds.gp_schemaColumns_SelectAll.Load(reader);
            // close the reader
            reader.Close();

			// Rows are copied into memory by Load, so the data set stays usable after the reader
			// is closed. They keep the procedure's order: owner, object type, object name, key
			// columns first, then ordinal position.
			return ds;
		}

		/// <summary>
		///		Identifies the connection for the Stored Procedured in question.
		/// </summary>
		/// <returns>
		///     A Data Reader is returned with the columns:
		///     <code>ObjectOwner</code>
		///     <code>ObjectName</code>
		///     <code>Name</code>
		///     <code>ObjectType</code>
		///     <code>Key</code>
		///     <code>Datatype</code>
		///     <code>Length</code>
		///     <code>Precision</code>
		///     <code>Scale</code>
		///     <code>Allow_Nulls</code>
		///     <code>Default_Value</code>
		///     <code>Default_Object</code>
		///     <code>Default_Owner</code>
		///     <code>Rule</code>
		///     <code>Rule_Owner</code>
		///     <code>Identity</code>
		///     <code>Identity_Seed</code>
		///     <code>Identity_Increment</code>
		///     <code>Is_RowGUID</code>
		///     <code>Formula</code>
		///     <code>Collation</code>
		///     <code>Description</code>
		///     <code>Order</code>
		///
		/// <example>
		///		<code>
		///		SqlDataReader reader;
		///		gp_schemaColumns_SelectAll myRAD = new gp_schemaColumns_SelectAll();
		///		reader = myRAD.ExecuteReader();
		///		while(reader.Read())
		///		{
		///			// Do something
		///			txt = reader["Column Name"].ToString();
		///		}
		///		// Make sure to close the reader
		///		reader.Close();
		///		</code>
		///	</example>
		/// </returns>
		public SqlDataReader ExecuteReader()
		{
			// Get the connection from the config file
			SqlConnection sqlCon = GetConnection();
			// The connection opened here is not closed in this method. It has to stay open for as
			// long as the returned reader is being read, so closing it belongs with the caller's
			// handling of the reader.
			sqlCon.Open();

			// create the command
			SqlCommand sqlCmd = GetgpSchemaColumnsSelectAllCommand(sqlCon);

			// The caller owns this reader and must close it. In ExecuteDataSet that happens right
			// after Load.
			return ExecuteCommand(sqlCmd);
		}

		#endregion

		/// <summary>
		///	Private method to obtain the connection object for the ExecuteReader and the ExecuteDataSet
		///  methods.
		/// </summary>
		/// <returns>
		///	Returns a SqlConnection Object.
		/// </returns>
		private SqlConnection GetConnection()
		{
			// Each call builds a new connection object, so ExecuteReader calls share no connection
			// state.
			// The connection string is looked up under the "testdb" entry of
			// Connection.Connections. If that entry is absent, the lookup fails before any
			// database work starts.
			return new SqlConnection(Connection.Connections["testdb"].ConnectionString);
		}

		#region Command Objects

		/// <summary>
		/// Method to construct the SqlCommand Object for the Stored Procedure, gp_schemaColumns_SelectAll.
		/// </summary>
		/// <param name="sqlCon">Sql Connection</param>
		/// <returns>SqlCommand Object</returns>
		public SqlCommand GetgpSchemaColumnsSelectAllCommand(SqlConnection sqlCon)
		{

			// Create the command object
			SqlCommand myCMD = new SqlCommand();

			// Set the Command properties to be that for a Stored Procedure.
			myCMD.CommandType = CommandType.StoredProcedure;
			// With CommandType.StoredProcedure the text is only the procedure name. It must match
			// the procedure that the migration creates or alters. No parameters are added because
			// the procedure takes none.
			myCMD.CommandText = "gp_schemaColumns_SelectAll";
			// The command is only bound here, not opened. Whoever executes it must open the
			// connection first, as ExecuteReader does.
			myCMD.Connection = sqlCon;

			// The caller gets a command with no transaction set. The in-transaction path assigns
			// one after this returns.
			return myCMD;
		}


		#endregion

		#region Transactioned Commands

		#region In Transaction Commands

		/// <summary>
		///		Executes the gp_schemaColumns_SelectAll Stored Procedure within an External Transaction.
		/// </summary>
		/// <returns>
		///		A populated gp_schemaColumns_SelectAllDataSet
		/// <example>
		///		<code>
		///		Public void MyTransaction()
		///		{
		///			// Create the connection
		///			SqlConnection sqlCon;	
		///			sqlCon = new SqlConnection(ConnectionString);
		///			sqlCon.Open();
		///
		///			// Begin the Transaction
		///			SqlTransaction sqlTran;
		///			sqlTran = sqlCon.BeginTransaction();
		///		
		///			// Execute gp_schemaColumns_SelectAll
		///			DataSet ds = new DataSet();
		///			gp_schemaColumns_SelectAll gp_schemaColumns_SelectAllRAD = new gp_schemaColumns_SelectAll();
		///			ds = gp_schemaColumns_SelectAllRAD.ExecuteDataSetInTransaction(sqlCon, sqlTran);
		///
		///			.....
		///			Do something later
		///			.....
		///			// Commit this stage of the transaction
		///			sqlTran.commit();
		///		}
		///		</code>
		/// </example>
		/// </returns>
		/// <remarks>
		///		This method assumes that an external SqlTransaction has been created prior to this method
		///		being called. The Transaction Command is as follows:
		///		<code>
		///		SqlConnection sqlCon;
		///		sqlCon = new SqlConnection(ConnectionString);
		///		sqlCon.Open();
		///		SqlTransaction myTran;
		///		myTran = sqlCon.BeginTransaction();
		///		</code>
		///        
        ///     Generated from project: Databases
		/// </remarks>
		public gp_schemaColumns_SelectAllDataSet ExecuteDataSetInTransaction(SqlConnection sqlCon, SqlTransaction sTran)
		{
			//Call the gp_schemaColumns_SelectAll that returns a Data Reader in the context of a Transaction
			SqlDataReader reader = ExecuteReaderInTransaction(sqlCon, sTran);

			// create a new type data set
			gp_schemaColumns_SelectAllDataSet ds = new gp_schemaColumns_SelectAllDataSet();
			// Get the schema of the dataset
			ds.EnforceConstraints = false;
			// populate the dataset
			ds.gp_schemaColumns_SelectAll.Load(reader);
            // close the reader
			reader.Close();

			// This has the same load steps as ExecuteDataSet. The only difference is that the
			// reader runs on the caller's connection and transaction, which are left open for the
			// caller to commit or roll back.
			return ds;

		}

		/// <summary>
		///		Executes the gp_schemaColumns_SelectAll Stored Procedure within an External Transaction.
		/// </summary>
		/// <returns>
		///	    A Data Reader is returned with the columns:
		///     <code>ObjectOwner</code>
		///     <code>ObjectName</code>
		///     <code>Name</code>
		///     <code>ObjectType</code>
		///     <code>Key</code>
		///     <code>Datatype</code>
		///     <code>Length</code>
		///     <code>Precision</code>
		///     <code>Scale</code>
		///     <code>Allow_Nulls</code>
		///     <code>Default_Value</code>
		///     <code>Default_Object</code>
		///     <code>Default_Owner</code>
		///     <code>Rule</code>
		///     <code>Rule_Owner</code>
		///     <code>Identity</code>
		///     <code>Identity_Seed</code>
		///     <code>Identity_Increment</code>
		///     <code>Is_RowGUID</code>
		///     <code>Formula</code>
		///     <code>Collation</code>
		///     <code>Description</code>
		///     <code>Order</code>
		///
		/// <example>
		///		<code>
		///		Public void MyTransaction()
		///		{
		///			// Create the connection
		///			SqlConnection sqlCon;	
		///			sqlCon = new SqlConnection(ConnectionString);
		///			sqlCon.Open();
		///
		///			// Begin the Transaction
		///			SqlTransaction sqlTran;
		///			sqlTran = sqlCon.BeginTransaction();
		///		
		///			// Execute gp_schemaColumns_SelectAll
		///			DataSet ds = new DataSet();
		///			gp_schemaColumns_SelectAll gp_schemaColumns_SelectAllRAD = new gp_schemaColumns_SelectAll();
		///			SqlDataReader reader = gp_schemaColumns_SelectAllRAD.ExecuteReaderInTransaction(sqlCon, sqlTran);
		///
		///			.....
		///			Do something later
		///			.....
		///			// Commit this stage of the transaction
		///			sqlTran.commit();
		///		}
		///		</code>
		/// </example>
		/// </returns>
		/// <remarks>
		///		This method assumes that an external SqlTransaction has been created prior to this method
		///		being called. The Transaction Command is as follows:
		///		<code>
		///		SqlConnection sqlCon;
		///		sqlCon = new SqlConnection(ConnectionString);
		///		sqlCon.Open();
		///		SqlTransaction myTran;
		///		myTran = sqlCon.BeginTransaction();
		///		</code>
		///        
        ///     Generated from project: Databases
		/// </remarks>
		public SqlDataReader ExecuteReaderInTransaction(SqlConnection sqlCon, SqlTransaction sTran)
		{
			// create the command
			SqlCommand sqlCmd = GetgpSchemaColumnsSelectAllCommand(sqlCon);

			// ensure that the current command has no pre-existing transaction
			sqlCmd.Transaction = null;

			// attach the command to the transaction as provided
			sqlCmd.Transaction = sTran;

			// When a connection has a pending local transaction, ADO.NET requires the command to
			// carry that same transaction. It also requires the transaction to belong to sqlCon,
			// or execution throws.
			// The caller's connection is still busy with this open reader. The reader must be
			// closed before other commands run on that connection unless multiple active result
			// sets are enabled.
			return ExecuteCommand(sqlCmd);
		}
		#endregion

		#region Internal Transaction Execution

		/// <summary>
		///		This method allows the command to be executed within the overall transaction.
		/// </summary>
		/// <returns>
		///		An Incomplete Transaction.
		/// </returns>
		/// <remarks>
		///		Generated from project: Databases
		/// </remarks>
		public void in_gp_schemaColumns_SelectAll()
		{
			// Set the connection that will be used
			this.sqlConIn = GetConnection();
			// The connection must be open before BeginTransaction is called. The connection and
			// transaction are kept in fields so that the commit, rollback and
			// ExecuteDataSetin_/ExecuteReaderin_ methods can all use them.
			this.sqlConIn.Open();

			// Begin the transaction
			this.trnIn = this.sqlConIn.BeginTransaction();
		}


		#endregion

		#region Commit Method
		/// <summary>
		///		This methods completes the transaction.
		/// </summary>
		/// <returns>
		///		A Completed Transaction.
		/// </returns>
		/// <remarks>
		///		Generated from project: Databases
		/// </remarks>
		public void commit_gp_schemaColumns_SelectAll()
		{
			// Commit the transaction
			this.trnIn.Commit();
			this.sqlConIn.Close();
		}
		#endregion

		#region Rollback Methods
		/// <summary>
		///		This methods rolls back the transaction.
		/// </summary>
		/// <returns>
		///		A Rolledback Transaction.
		/// </returns>
		/// <remarks>
		///		Generated from project: Databases
		/// </remarks>
		public void rollback_gp_schemaColumns_SelectAll(string savePtName)
		{
			// Roll back the transaction
			this.trnIn.Rollback();
			this.sqlConIn.Close();
		}
		#endregion		
		#endregion


		#region mComp

		/// <summary>
		///		This method allows the command to be executed within the overall transaction.
		/// </summary>
		/// <returns>
		///		An Incomplete Transaction.
		/// </returns>
		/// <remarks>
		///		Generated from project: Databases       
		/// </remarks>
		public gp_schemaColumns_SelectAllDataSet ExecuteDataSetmCompInTransaction(SqlConnection mCompConIn, SqlTransaction trnIn)
		{
			// This passes straight through to ExecuteDataSetInTransaction. The caller's connection
			// and transaction are used as given and are never stored in the fields.
			return this.ExecuteDataSetInTransaction(mCompConIn, trnIn);
		}

		/// <summary>
		///		This method allows the command to be executed within the overall transaction.
		/// </summary>
		/// <returns>
		///		An Incomplete Transaction.
		/// </returns>
		/// <remarks>
		///		Generated from project: Databases       
		/// </remarks>
		public SqlDataReader ExecuteReadermCompInTransaction(SqlConnection mCompConIn, SqlTransaction trnIn)
		{
			// This passes straight through to ExecuteReaderInTransaction, so the same rules apply:
			// the transaction must belong to the connection, and the caller closes the reader.
			return this.ExecuteReaderInTransaction(mCompConIn, trnIn);
		}

		#endregion


		#region internal command execution command


		/// <summary>
		///		This method allows the command to be executed within the overall transaction.
		/// </summary>
		/// <returns>
		///		An Incomplete Transaction.
		/// </returns>
		/// <remarks>
		///		Generated from project: Databases
		/// </remarks>
		public gp_schemaColumns_SelectAllDataSet ExecuteDataSetin_gp_schemaColumns_SelectAll()
		{
			// This uses the connection and transaction stored by in_gp_schemaColumns_SelectAll, so
			// that method must run first. Without it both fields are null and the call fails.
			// Finish with commit_ or rollback_gp_schemaColumns_SelectAll.
			return this.ExecuteDataSetInTransaction(this.sqlConIn, this.trnIn);
		}

		/// <summary>
		///		This method allows the command to be executed within the overall transaction.
		/// </summary>
		/// <returns>
		///		An Incomplete Transaction.
		/// </returns>
		/// <remarks>
		///		Generated from project: Databases
		/// </remarks>
		public SqlDataReader ExecuteReaderin_gp_schemaColumns_SelectAll()
		{
			// This reader runs on the stored connection and transaction. Close it before calling
			// commit_ or rollback_gp_schemaColumns_SelectAll, because the connection cannot
			// complete the transaction while a reader is open on it.
			return this.ExecuteReaderInTransaction(this.sqlConIn, this.trnIn);
		}


		#endregion
	}
}

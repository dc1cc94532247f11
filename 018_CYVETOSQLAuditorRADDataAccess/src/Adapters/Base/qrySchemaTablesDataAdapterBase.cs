/*
 * Reads and writes qrySchemaTables rows through named stored procedures and caller-built queries,
 * and serves as the base for a concrete adapter. The constructors set the procedure names and a
 * table mapping. Update either builds insert, update and delete commands from those names, with
 * parameter lists from the Add*CommandParameters overrides, or rebinds commands already present to
 * the current connection and transaction. It then lets the adapter write the DataSet. Fill and
 * FillByQuery each build a read command and hand it to LoadFromCommand.
 */
using System;
using System.Data;
using System.Data.SqlTypes;
using System.Data.OleDb;

using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;

using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
	public abstract class qrySchemaTablesDataAdapterBase : DataAccessObject
	{
		protected string SelectByCommandName = "gp_qrySchemaTables_SelectBy";	//name of the stored procedure

		#region Constructors
		/// <summary>
		/// Chains to the parameterless constructor first, so the procedure names and table mapping
		/// are set before the given connection and transaction are adopted.
		/// </summary>
		protected qrySchemaTablesDataAdapterBase(DatabaseConnection dbconnection) : this()
		{
			UseConnectionAndTransaction(dbconnection);
		}

		public qrySchemaTablesDataAdapterBase() : base()
		{
			InsertCommandName = "gp_qrySchemaTables_Insert";	//name of the stored procedure 
			UpdateCommandName = "gp_qrySchemaTables_Update";	//name of the stored procedure 
			DeleteCommandName = "gp_qrySchemaTables_Delete";	//name of the stored procedure 
			SelectAllCommandName = "gp_qrySchemaTables_SelectAll";	//name of the stored procedure 

			// Maps the adapter's default source table "Table" to the DataSet table
			// "qrySchemaTables", so reads fill that table and Update takes changed rows from it.
			Adapter.TableMappings.Add("Table", "qrySchemaTables");
		}
		#endregion

		#region CreateDataObjectFactory
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}
		#endregion

		#region AddInsertCommandParameters
		/// <summary>
		/// The four columns follow the base parameters, each tied to its DataRow column by the
		/// source-column name in the second argument.
		/// </summary>
		protected override void AddInsertCommandParameters(IDbCommand insertCommand)
		{
			// first, add the command paramters from base class
			base.AddInsertCommandParameters(insertCommand);
			// Adding TableName
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TableName", "TableName", OleDbType.VarWChar, 255));
			// Adding RecCount
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@RecCount", "RecCount", OleDbType.Integer));
			// Adding HasClusteredIndex
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@HasClusteredIndex", "HasClusteredIndex", OleDbType.VarWChar, 255));
			// Adding HasPrimaryKey
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@HasPrimaryKey", "HasPrimaryKey", OleDbType.VarWChar, 255));
		}
		#endregion

		#region AddUpdateCommandParameters
		/// <summary>
		/// No parameter here passes DataRowVersion.Original, so the procedure gets no separate
		/// earlier value of TableName to find the stored row by.
		/// </summary>
		protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
		{	
			// first, add the command paramters from base class
			base.AddUpdateCommandParameters(updateCommand);
			// Adding TableName
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TableName", "TableName", OleDbType.VarWChar, 255));
			// Adding RecCount
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@RecCount", "RecCount", OleDbType.Integer));
			// Adding HasClusteredIndex
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@HasClusteredIndex", "HasClusteredIndex", OleDbType.VarWChar, 255));
			// Adding HasPrimaryKey
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@HasPrimaryKey", "HasPrimaryKey", OleDbType.VarWChar, 255));
		}
		#endregion

		#region AddDeleteCommandParameters
		/// <summary>
		/// Adds nothing beyond the base parameters, so the delete procedure receives only those.
		/// </summary>
		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
		{	
			// first, add the command paramters from base class
			base.AddDeleteCommandParameters(deleteCommand);
		}
		#endregion

		#region Update
		public override int Update(DataSet dataSetUpdate)
		{
			int output = base.Update(dataSetUpdate);

			// The commands built here are stored in AdapterCommands, so later calls on this object
			// take the else branch and only rebind them.
			if (AdapterCommands.InsertCommand == null)	// we do not have any commands at this point, so create new ones
			{
				DbConnection.Open();
	
				// create command object, set the connection
				IDbCommand dbCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				dbCommand.CommandText = InsertCommandName;
				// FirstReturnedRecord copies the first row the procedure returns back into the
				// DataRow that was written, so server-set values reach the DataSet.
				dbCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddInsertCommandParameters(dbCommand);
				AdapterCommands.InsertCommand = dbCommand;

				dbCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				dbCommand.CommandText = UpdateCommandName;
				dbCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddUpdateCommandParameters(dbCommand);
				AdapterCommands.UpdateCommand = dbCommand;

				dbCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				dbCommand.CommandText = DeleteCommandName;
				AddDeleteCommandParameters(dbCommand);
				AdapterCommands.DeleteCommand = dbCommand;
			}
			else // commands have been initialized in DataAccessObject, merely update the refs to connection and transaction
			{
				// Reused commands keep whatever connection and transaction they had before;
				// rebinding makes this write join the current ones.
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
				// Adds the adapter's count to the base count; for example, base 0 and three
				// changed rows returns 3. The finally closes the connection even when the write
				// throws.
				return output + Adapter.Update(dataSetUpdate);
			}
			finally
			{
				DbConnection.Close();
			}
		}
		#endregion
	
		#region Fill
		public override int Fill(DataSet dataSetFill)
		{
			// The total is the base Fill's count plus the rows the select-all procedure loads into
			// the same DataSet.
			int output = base.Fill(dataSetFill);	// get the results from DataAccessObject
			IDbCommand dbCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			
			dbCommand.CommandText = SelectAllCommandName;
			return output + LoadFromCommand(dataSetFill, dbCommand);
		}
		#endregion

		#region FillByQuery
		public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			if (queryDefinition == null) 
				throw new ArgumentNullException("queryDefinition");
						
			IDbCommand dbCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.Text);
			// An empty TableName is replaced with this adapter's table and written back into the
			// caller's Query object, so the change outlasts the call; a null TableName throws
			// here.
			if (queryDefinition.TableName.Length == 0)
				queryDefinition.TableName = "qrySchemaTables";
			queryDefinition.BuildCommand(dbCommand);
			
			return LoadFromCommand(dataSetFill, dbCommand);
		}
		#endregion	
	}
}

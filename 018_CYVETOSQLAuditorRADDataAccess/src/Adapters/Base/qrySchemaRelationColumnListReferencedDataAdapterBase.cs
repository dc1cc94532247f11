/*
 * Binds the qrySchemaRelationColumnListReferenced table of a DataSet to insert, update, delete and
 * select-all stored procedures, and to ad hoc text queries. The constructors fix the procedure
 * names and map the default source table to that table name. Update builds its commands once,
 * stores them in AdapterCommands and rebinds them to the current connection and transaction on
 * later calls. Each Update call opens the connection and closes it in a finally block. Fill and
 * FillByQuery build a new command on each call and load rows through LoadFromCommand, returning a
 * row count.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
	using System;
	using System.Data;
	using System.Data.OleDb;
	using System.Data.SqlClient;
	using global::RAD.AppFramework.Data;
	using global::RAD.AppFramework.QueryObjects;
	using CYVETO.SQLAuditor.RAD.Common;

    public abstract class qrySchemaRelationColumnListReferencedDataAdapterBase : DataAccessObject
	{
		/// <summary>
		/// The call to this() runs before the body, so the command names and table mapping exist
		/// before UseConnectionAndTransaction adopts the caller's connection.
		/// </summary>
		protected qrySchemaRelationColumnListReferencedDataAdapterBase(DatabaseConnection dbconnection) : this()
		{
			this.UseConnectionAndTransaction(dbconnection);
		}

		/// <summary>
		/// The field is protected and not readonly, so a derived class can replace the name.
		/// </summary>
		protected string SelectByCommandName = "gp_qrySchemaRelationColumnListReferenced_SelectBy";


		/// <summary>
		/// These four names are what Update and Fill put into CommandText. Renaming a procedure in
		/// the database means changing it here. The "Table" mapping routes both filled and updated
		/// rows through the qrySchemaRelationColumnListReferenced DataTable.
		/// </summary>
		public qrySchemaRelationColumnListReferencedDataAdapterBase() 
		{
		    this.InsertCommandName = "gp_qrySchemaRelationColumnListReferenced_Insert";
		    this.UpdateCommandName = "gp_qrySchemaRelationColumnListReferenced_Update";
		    this.DeleteCommandName = "gp_qrySchemaRelationColumnListReferenced_Delete";
		    this.SelectAllCommandName = "gp_qrySchemaRelationColumnListReferenced_SelectAll";

			this.Adapter.TableMappings.Add("Table", "qrySchemaRelationColumnListReferenced");
		}

		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory ();
		}

		/// <summary>
		/// The base parameters are added first and these thirty-four follow.
		/// AddUpdateCommandParameters repeats the same list with identical names, types and sizes
		/// in the same order, so a column change must be made in both.
		/// </summary>
		protected override void AddInsertCommandParameters(IDbCommand insertCommand)
		{
			base.AddInsertCommandParameters(insertCommand);
			
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@RelationName", "RelationName", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@ReferencedTableOwner", "ReferencedTableOwner", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@ReferencedTableName", "ReferencedTableName", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@ReferencedColumn", "ReferencedColumn", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@ReferencedKey", "ReferencedKey", OleDbType.VarWChar, 255));
			// Order, FillFactor, Length, Precision, Scale and the two Identity numbers are sent as
			// OleDbType.Integer.
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Order", "Order", OleDbType.Integer));
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@FillFactor", "FillFactor", OleDbType.Integer));
			// Flag columns such as Checked, Clustered, the cascade options, Key, Allow_Nulls,
			// Default_Object, Identity and Is_RowGUID are sent as OleDbType.Boolean.
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Checked", "Checked", OleDbType.Boolean));
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Clustered", "Clustered", OleDbType.Boolean));
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@ExcludeReplication", "ExcludeReplication", OleDbType.Boolean));
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@IsUpdateCascade", "IsUpdateCascade", OleDbType.Boolean));
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@IsDeleteCascade", "IsDeleteCascade", OleDbType.Boolean));
			// Every string parameter in this list is VarWChar with a size of 255.
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@ObjectOwner", "ObjectOwner", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@ObjectName", "ObjectName", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@ObjectType", "ObjectType", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Key", "Key", OleDbType.Boolean));
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Datatype", "Datatype", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Length", "Length", OleDbType.Integer));
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Precision", "Precision", OleDbType.Integer));
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Scale", "Scale", OleDbType.Integer));
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Allow_Nulls", "Allow_Nulls", OleDbType.Boolean));
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Default_Object", "Default_Object", OleDbType.Boolean));
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Default_Value", "Default_Value", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Default_Owner", "Default_Owner", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Rule", "Rule", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Rule_Owner", "Rule_Owner", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Identity", "Identity", OleDbType.Boolean));
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Identity_Seed", "Identity_Seed", OleDbType.Integer));
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Identity_Increment", "Identity_Increment", OleDbType.Integer));
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Is_RowGUID", "Is_RowGUID", OleDbType.Boolean));
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Formula", "Formula", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Collation", "Collation", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Description", "Description", OleDbType.VarWChar, 255));
		}

		/// <summary>
		/// Mirrors the insert list entry for entry, after the base update parameters.
		/// </summary>
		protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
		{
			base.AddUpdateCommandParameters(updateCommand);
			
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@RelationName", "RelationName", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@ReferencedTableOwner", "ReferencedTableOwner", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@ReferencedTableName", "ReferencedTableName", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@ReferencedColumn", "ReferencedColumn", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@ReferencedKey", "ReferencedKey", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Order", "Order", OleDbType.Integer));
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@FillFactor", "FillFactor", OleDbType.Integer));
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Checked", "Checked", OleDbType.Boolean));
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Clustered", "Clustered", OleDbType.Boolean));
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@ExcludeReplication", "ExcludeReplication", OleDbType.Boolean));
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@IsUpdateCascade", "IsUpdateCascade", OleDbType.Boolean));
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@IsDeleteCascade", "IsDeleteCascade", OleDbType.Boolean));
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@ObjectOwner", "ObjectOwner", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@ObjectName", "ObjectName", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@ObjectType", "ObjectType", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Key", "Key", OleDbType.Boolean));
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Datatype", "Datatype", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Length", "Length", OleDbType.Integer));
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Precision", "Precision", OleDbType.Integer));
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Scale", "Scale", OleDbType.Integer));
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Allow_Nulls", "Allow_Nulls", OleDbType.Boolean));
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Default_Object", "Default_Object", OleDbType.Boolean));
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Default_Value", "Default_Value", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Default_Owner", "Default_Owner", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Rule", "Rule", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Rule_Owner", "Rule_Owner", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Identity", "Identity", OleDbType.Boolean));
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Identity_Seed", "Identity_Seed", OleDbType.Integer));
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Identity_Increment", "Identity_Increment", OleDbType.Integer));
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Is_RowGUID", "Is_RowGUID", OleDbType.Boolean));
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Formula", "Formula", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Collation", "Collation", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Description", "Description", OleDbType.VarWChar, 255));
		}

		/// <summary>
		/// Delete gets only the base parameters. No column parameters are added here.
		/// </summary>
		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
		{
			base.AddDeleteCommandParameters(deleteCommand);
		}
		
		/// <summary>
		/// The result is the base count plus the rows the adapter writes. For example, 1 from the
		/// base and 4 from the adapter returns 5.
		/// </summary>
		public override int Update(DataSet dataSetUpdate)
		{
			int rowsAffected = base.Update(dataSetUpdate);

			// The insert command stands for all three. They are built in one branch, so a non-null
			// insert command means the update and delete commands exist too.
			if (this.AdapterCommands.InsertCommand == null)
			{	
	            this.DbConnection.Open();

				IDbCommand insertCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
				insertCommand.CommandText = this.InsertCommandName;
				// FirstReturnedRecord writes the first row the procedure returns back into the
				// inserted DataRow, so values set by the server show up in the DataSet.
				insertCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				this.AddInsertCommandParameters(insertCommand);
				this.AdapterCommands.InsertCommand = insertCommand;

				IDbCommand updateCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
				updateCommand.CommandText = this.UpdateCommandName;
				// The update command also takes back the first returned row. The delete command
				// below does not set this.
				updateCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				this.AddUpdateCommandParameters(updateCommand);
				this.AdapterCommands.UpdateCommand = updateCommand;

				IDbCommand deleteCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
				deleteCommand.CommandText = this.DeleteCommandName;
				this.AddDeleteCommandParameters(deleteCommand);
				this.AdapterCommands.DeleteCommand = deleteCommand;
			}
			else
			{
				// The connection is opened again, and each cached command gets the current
				// Connection and Transaction. This way, commands built during an earlier call run
				// inside whatever transaction the adapter now holds.
				this.DbConnection.Open();

				this.AdapterCommands.InsertCommand.Connection = this.DbConnection.Connection;
				this.AdapterCommands.InsertCommand.Transaction = this.DbConnection.Transaction;

				this.AdapterCommands.UpdateCommand.Connection = this.DbConnection.Connection;
				this.AdapterCommands.UpdateCommand.Transaction = this.DbConnection.Transaction;

				this.AdapterCommands.DeleteCommand.Connection = this.DbConnection.Connection;
				this.AdapterCommands.DeleteCommand.Transaction = this.DbConnection.Transaction;
			}

			try
			{
				// The adapter sends each added, modified or deleted row of the mapped table
				// through the matching cached command. The finally block closes the connection
				// whether this succeeds or throws.
				return rowsAffected + Adapter.Update(dataSetUpdate);
			}
			finally 
			{
				this.DbConnection.Close();
			}
		}
		
		/// <summary>
		/// The select-all command is built fresh on each call, not cached like Update's. Its loaded
		/// row count is added to the base count. For example, 0 plus 20 returns 20.
		/// </summary>
		public override int Fill(DataSet dataSetFill)
		{
			int rowsAffected = base.Fill(dataSetFill);

			IDbCommand selectAllCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
			selectAllCommand.CommandText = this.SelectAllCommandName;

			return rowsAffected + this.LoadFromCommand(dataSetFill, selectAllCommand);
		}

		/// <summary>
		/// A null query raises ArgumentNullException before any command is created.
		/// </summary>
		public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			#region Argument Checking

			if (queryDefinition == null)
			{
				throw new ArgumentNullException("queryDefinition");
			}

			#endregion
			
			IDbCommand selectCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.Text);
			
			// An empty TableName is replaced on the caller's Query object itself, so the default
			// stays set after the call returns.
			if (queryDefinition.TableName.Length == 0)
			{
				queryDefinition.TableName = "qrySchemaRelationColumnListReferenced";
			}
			
			// The query fills in the CommandType.Text command, and LoadFromCommand then runs it
			// into the DataSet.
			queryDefinition.BuildCommand(selectCommand);

			return this.LoadFromCommand(dataSetFill, selectCommand);
		}

    }
}

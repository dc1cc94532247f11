/*
 * Maps the qrySchemaRelationColumnListReferencing table onto insert, update, delete and select-all
 * stored procedures, and onto text commands built from Query objects. The constructors set the
 * procedure names and map the adapter's default table to this DataSet table. Update builds the
 * write commands once, storing them in AdapterCommands, and on later calls rebinds them to the
 * current connection and transaction before writing through the adapter. Fill runs the select-all
 * procedure, and FillByQuery runs whatever command the given Query builds; both load rows through
 * LoadFromCommand.
 */
using System;
using System.Data;
using System.Data.OleDb;
using System.Data.SqlClient;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;
using RAD.AppFramework;
namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
	public abstract class qrySchemaRelationColumnListReferencingDataAdapterBase : DataAccessObject
	{
        /// <summary>
        /// Uses the connection and transaction of the given database connection.
        /// </summary>
        /// <param name="dbconnection">Connect to the database with the connection specified</param>
        protected qrySchemaRelationColumnListReferencingDataAdapterBase(DatabaseConnection dbconnection) : this()
        {
            UseConnectionAndTransaction(dbconnection);
        }
        protected string SelectByCommandName = "gp_qrySchemaRelationColumnListReferencing_SelectBy";

		public qrySchemaRelationColumnListReferencingDataAdapterBase()
		{
			InsertCommandName = "gp_qrySchemaRelationColumnListReferencing_Insert";
			UpdateCommandName = "gp_qrySchemaRelationColumnListReferencing_Update";
			DeleteCommandName = "gp_qrySchemaRelationColumnListReferencing_Delete";
			SelectAllCommandName = "gp_qrySchemaRelationColumnListReferencing_SelectAll";
			// The DataSet table must carry this name for Adapter.Update to find the rows, because
			// the adapter's default source table "Table" is mapped onto it.
			Adapter.TableMappings.Add("Table", "qrySchemaRelationColumnListReferencing");
		}
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}

		protected override void AddInsertCommandParameters(IDbCommand insertCommand)
		{
			// Any parameters added by the base method come before the 34 column parameters added
			// here, so the procedure must accept them in that order.
			base.AddInsertCommandParameters(insertCommand);

			// The relation and referenced-table values are strings of at most 255 characters.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@RelationName", "RelationName", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReferencedTableOwner", "ReferencedTableOwner", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReferencedTableName", "ReferencedTableName", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReferencedColumn", "ReferencedColumn", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReferencedKey", "ReferencedKey", OleDbType.VarWChar, 255));
			// Order and FillFactor go as integers; Checked, Clustered, ExcludeReplication and the
			// two cascade flags go as booleans.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Order", "Order", OleDbType.Integer));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@FillFactor", "FillFactor", OleDbType.Integer));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Checked", "Checked", OleDbType.Boolean));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Clustered", "Clustered", OleDbType.Boolean));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ExcludeReplication", "ExcludeReplication", OleDbType.Boolean));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@IsUpdateCascade", "IsUpdateCascade", OleDbType.Boolean));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@IsDeleteCascade", "IsDeleteCascade", OleDbType.Boolean));
			// ObjectOwner, ObjectName, Name and ObjectType identify the object a row describes,
			// each as a string of at most 255 characters.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectOwner", "ObjectOwner", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectName", "ObjectName", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectType", "ObjectType", OleDbType.VarWChar, 255));
			// Key is a boolean; Datatype is a string, while Length, Precision and Scale are
			// integers.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Key", "Key", OleDbType.Boolean));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Datatype", "Datatype", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Length", "Length", OleDbType.Integer));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Precision", "Precision", OleDbType.Integer));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Scale", "Scale", OleDbType.Integer));
			// Allow_Nulls and Default_Object are booleans, and the default value, its owner, the
			// rule and the rule owner are strings of at most 255 characters.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Allow_Nulls", "Allow_Nulls", OleDbType.Boolean));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Default_Object", "Default_Object", OleDbType.Boolean));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Default_Value", "Default_Value", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Default_Owner", "Default_Owner", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Rule", "Rule", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Rule_Owner", "Rule_Owner", OleDbType.VarWChar, 255));
			// Identity is a boolean, while Identity_Seed and Identity_Increment are integers, so
			// seeds and increments outside the integer range cannot be sent.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Identity", "Identity", OleDbType.Boolean));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Identity_Seed", "Identity_Seed", OleDbType.Integer));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Identity_Increment", "Identity_Increment", OleDbType.Integer));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Is_RowGUID", "Is_RowGUID", OleDbType.Boolean));
			// Formula, Collation and Description share the same 255-character limit as the other
			// string columns.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Formula", "Formula", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Collation", "Collation", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Description", "Description", OleDbType.VarWChar, 255));
		}

		protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
		{
			// Repeats the insert list entry for entry, with the same names, types and sizes, so a
			// column change must be made in both methods.
			base.AddUpdateCommandParameters(updateCommand);
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@RelationName", "RelationName", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReferencedTableOwner", "ReferencedTableOwner", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReferencedTableName", "ReferencedTableName", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReferencedColumn", "ReferencedColumn", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ReferencedKey", "ReferencedKey", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Order", "Order", OleDbType.Integer));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@FillFactor", "FillFactor", OleDbType.Integer));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Checked", "Checked", OleDbType.Boolean));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Clustered", "Clustered", OleDbType.Boolean));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ExcludeReplication", "ExcludeReplication", OleDbType.Boolean));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@IsUpdateCascade", "IsUpdateCascade", OleDbType.Boolean));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@IsDeleteCascade", "IsDeleteCascade", OleDbType.Boolean));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectOwner", "ObjectOwner", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectName", "ObjectName", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectType", "ObjectType", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Key", "Key", OleDbType.Boolean));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Datatype", "Datatype", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Length", "Length", OleDbType.Integer));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Precision", "Precision", OleDbType.Integer));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Scale", "Scale", OleDbType.Integer));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Allow_Nulls", "Allow_Nulls", OleDbType.Boolean));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Default_Object", "Default_Object", OleDbType.Boolean));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Default_Value", "Default_Value", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Default_Owner", "Default_Owner", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Rule", "Rule", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Rule_Owner", "Rule_Owner", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Identity", "Identity", OleDbType.Boolean));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Identity_Seed", "Identity_Seed", OleDbType.Integer));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Identity_Increment", "Identity_Increment", OleDbType.Integer));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Is_RowGUID", "Is_RowGUID", OleDbType.Boolean));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Formula", "Formula", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Collation", "Collation", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Description", "Description", OleDbType.VarWChar, 255));
		}

		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
		{
			// Delete passes on only what the base method adds; no column values are added here.
			base.AddDeleteCommandParameters(deleteCommand);
		}

		public override int Update(DataSet dataSetUpdate)
		{
			int result = base.Update(dataSetUpdate);

			// The insert command serves as the marker for all three, since the first branch builds
			// and assigns them together.
			if (AdapterCommands.InsertCommand == null)
			{
				DbConnection.Open();

				IDbCommand insertCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				insertCommand.CommandText = InsertCommandName;
				// FirstReturnedRecord makes the adapter copy the first row the procedure returns
				// back into the DataRow it just wrote.
				insertCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddInsertCommandParameters(insertCommand);
				AdapterCommands.InsertCommand = insertCommand;

				IDbCommand updateCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				updateCommand.CommandText = UpdateCommandName;
				// Update uses the same row source, so rows written by either procedure can pick up
				// values the database changes.
				updateCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddUpdateCommandParameters(updateCommand);
				AdapterCommands.UpdateCommand = updateCommand;

				IDbCommand deleteCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
				deleteCommand.CommandText = DeleteCommandName;
				AddDeleteCommandParameters(deleteCommand);
				AdapterCommands.DeleteCommand = deleteCommand;
			}
			else
			{
				DbConnection.Open();
				// On later calls the stored commands are bound to the current DbConnection's
				// connection and transaction, so writes join whatever transaction it holds now.
				AdapterCommands.InsertCommand.Connection = (IDbConnection) DbConnection.Connection;
				AdapterCommands.InsertCommand.Transaction = (IDbTransaction) DbConnection.Transaction;
				AdapterCommands.UpdateCommand.Connection = (IDbConnection) DbConnection.Connection;
				AdapterCommands.UpdateCommand.Transaction = (IDbTransaction) DbConnection.Transaction;
				AdapterCommands.DeleteCommand.Connection = (IDbConnection) DbConnection.Connection;
				AdapterCommands.DeleteCommand.Transaction = (IDbTransaction) DbConnection.Transaction;
			}

			try
			{
				// Adds the rows written here to the base result; a base result of 1 and 4 written
				// rows return 5. The finally block closes the connection whether or not the write
				// throws.
				return result + Adapter.Update(dataSetUpdate);
			}
			finally
			{
				DbConnection.Close();
			}
		}

		public override int Fill(DataSet dataSetFill)
		{
			// Creates a fresh select-all command on every call instead of caching one, and adds
			// its loaded rows to the base count; 0 plus 12 loaded rows return 12.
			int result = base.Fill(dataSetFill);

			IDbCommand selectAllCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.StoredProcedure);
			selectAllCommand.CommandText = SelectAllCommandName;  
			return result + LoadFromCommand(dataSetFill, selectAllCommand);
		}

		public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			if (queryDefinition == null)
			{
				// A missing query fails at once, before any command is created.
				throw new ArgumentNullException("queryDefinition");
			}
		
			// Text rather than StoredProcedure, because BuildCommand on the Query supplies the
			// command instead of a procedure name.
			IDbCommand selectAllCommand = DataObjectFactory.CreateCommand(DbConnection, CommandType.Text);
			// An empty table name is filled with this table on the caller's Query object, so the
			// caller sees the changed name afterwards; a name already given is kept.
			if (queryDefinition.TableName.Length == 0)
			{
				queryDefinition.TableName = "qrySchemaRelationColumnListReferencing";
			}
			queryDefinition.BuildCommand(selectAllCommand);
			return LoadFromCommand(dataSetFill, selectAllCommand);
		}
	}
}

/*
 * Loads and saves rows of the qrySchemaIndexColumnList table through named stored procedures,
 * building on DataAccessObject. The constructor sets the procedure names and maps the adapter's
 * default result table to this table name. Insert and update share one set of 29 column
 * parameters, and Update builds those commands once and then rebinds them to the current
 * connection and transaction on every later call. Fill runs the select-all procedure, while
 * FillByQuery runs text built from a Query object.
 */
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
	public abstract class qrySchemaIndexColumnListDataAdapterBase : DataAccessObject
	{

		/// <summary>
		/// Runs the parameterless constructor first, so procedure names and the table mapping are
		/// in place before the supplied connection and transaction are taken on.
		/// </summary>
		protected qrySchemaIndexColumnListDataAdapterBase(DatabaseConnection dbconnection) : this()
		{
			UseConnectionAndTransaction(dbconnection);
		}

		/// <summary>
		/// Select-by procedure name, protected and writable so a subclass can change it.
		/// </summary>
		protected string SelectByCommandName = "gp_qrySchemaIndexColumnList_SelectBy";

	
		public qrySchemaIndexColumnListDataAdapterBase()
		{
			InsertCommandName		= "gp_qrySchemaIndexColumnList_Insert";
			UpdateCommandName		= "gp_qrySchemaIndexColumnList_Update";
			DeleteCommandName		= "gp_qrySchemaIndexColumnList_Delete";
			SelectAllCommandName	= "gp_qrySchemaIndexColumnList_SelectAll";
			

			// Renames the adapter's default "Table" result to the qry table so Fill and Update
			// work on the same DataTable.
			Adapter.TableMappings.Add("Table", "qrySchemaIndexColumnList");
		}
		
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return(CommonFactory.CreateDataObjectFactory());
		}

		/// <summary>
		/// Adds the 29 column parameters after the base ones, in a fixed order: 13 Unicode strings
		/// of up to 255 characters, 6 booleans, 9 32-bit integers and one 16-bit integer.
		/// </summary>
		protected override void AddInsertCommandParameters(IDbCommand insertCommand)
		{
			base.AddInsertCommandParameters (insertCommand);

			// Each call names a procedure parameter and a column of the same name; the size is
			// given only for strings, since the numeric and boolean types are fixed width.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@IndexName","IndexName",OleDbType.VarWChar, 255));

			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectOwner","ObjectOwner",OleDbType.VarWChar, 255));

			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectName","ObjectName",OleDbType.VarWChar, 255));

			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name","Name",OleDbType.VarWChar, 255));

			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectType","ObjectType",OleDbType.VarWChar, 255));

			// OleDbType.Boolean carries a true or false flag; this type is used for each of the 6
			// flag columns below.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Key","Key",OleDbType.Boolean));

			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Datatype","Datatype",OleDbType.VarWChar, 255));

			// OleDbType.Integer is a signed 32-bit value, used for Length, Precision, Scale, the
			// two identity numbers, Order and the three count columns.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Length","Length",OleDbType.Integer));

			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Precision","Precision",OleDbType.Integer));

			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Scale","Scale",OleDbType.Integer));

			// A boolean here, like the other flag columns that follow.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Allow_Nulls","Allow_Nulls",OleDbType.Boolean));

			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Default_Value","Default_Value",OleDbType.VarWChar, 255));

			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Default_Object","Default_Object",OleDbType.Boolean));

			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Default_Owner","Default_Owner",OleDbType.VarWChar, 255));

			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Rule","Rule",OleDbType.VarWChar, 255));

			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Rule_Owner","Rule_Owner",OleDbType.VarWChar, 255));

			// Identity flag followed by its seed and increment as 32-bit integers.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Identity","Identity",OleDbType.Boolean));

			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Identity_Seed","Identity_Seed",OleDbType.Integer));

			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Identity_Increment","Identity_Increment",OleDbType.Integer));

			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Is_RowGUID","Is_RowGUID",OleDbType.Boolean));

			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Formula","Formula",OleDbType.VarWChar, 255));

			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Collation","Collation",OleDbType.VarWChar, 255));

			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Description","Description",OleDbType.VarWChar, 255));

			// Order and the following counts are plain 32-bit integers, so a count above
			// 2,147,483,647 does not fit.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Order","Order",OleDbType.Integer));

			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@RecCount","RecCount",OleDbType.Integer));

			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@UniqueCount","UniqueCount",OleDbType.Integer));

			// SmallInt is a signed 16-bit value, ranging from -32768 to 32767, unlike the 32-bit
			// counts around it.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@UniquePercentage","UniquePercentage",OleDbType.SmallInt));

			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@IsClusteredIndexCandidate","IsClusteredIndexCandidate",OleDbType.Boolean));

			// The last of the 29 parameters; the update method below must list the same columns to
			// keep both procedures in step.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@EmptyNotNULLStringCount","EmptyNotNULLStringCount",OleDbType.Integer));

		}

		/// <summary>
		/// Adds the same 29 parameters with the same names, types and order as the insert method.
		/// </summary>
		protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
		{
			base.AddUpdateCommandParameters (updateCommand);

			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@IndexName","IndexName",OleDbType.VarWChar, 255));

			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectOwner","ObjectOwner",OleDbType.VarWChar, 255));

			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectName","ObjectName",OleDbType.VarWChar, 255));

			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name","Name",OleDbType.VarWChar, 255));

			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectType","ObjectType",OleDbType.VarWChar, 255));

			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Key","Key",OleDbType.Boolean));

			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Datatype","Datatype",OleDbType.VarWChar, 255));

			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Length","Length",OleDbType.Integer));

			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Precision","Precision",OleDbType.Integer));

			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Scale","Scale",OleDbType.Integer));

			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Allow_Nulls","Allow_Nulls",OleDbType.Boolean));

			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Default_Value","Default_Value",OleDbType.VarWChar, 255));

			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Default_Object","Default_Object",OleDbType.Boolean));

			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Default_Owner","Default_Owner",OleDbType.VarWChar, 255));

			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Rule","Rule",OleDbType.VarWChar, 255));

			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Rule_Owner","Rule_Owner",OleDbType.VarWChar, 255));

			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Identity","Identity",OleDbType.Boolean));

			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Identity_Seed","Identity_Seed",OleDbType.Integer));

			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Identity_Increment","Identity_Increment",OleDbType.Integer));

			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Is_RowGUID","Is_RowGUID",OleDbType.Boolean));

			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Formula","Formula",OleDbType.VarWChar, 255));

			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Collation","Collation",OleDbType.VarWChar, 255));

			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Description","Description",OleDbType.VarWChar, 255));

			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Order","Order",OleDbType.Integer));

			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@RecCount","RecCount",OleDbType.Integer));

			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@UniqueCount","UniqueCount",OleDbType.Integer));

			// Kept as SmallInt here as well, matching the insert parameter.
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@UniquePercentage","UniquePercentage",OleDbType.SmallInt));

			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@IsClusteredIndexCandidate","IsClusteredIndexCandidate",OleDbType.Boolean));

			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@EmptyNotNULLStringCount","EmptyNotNULLStringCount",OleDbType.Integer));

		}

		/// <summary>
		/// Only the base parameters reach the delete procedure; no column parameters are added.
		/// </summary>
		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
		{
			base.AddDeleteCommandParameters (deleteCommand);
		}

		public override int Update(DataSet dataSetUpdate)
		{
			// Base changes are applied first, and their count is added to the adapter's count on
			// return.
			int rowsUpdated = base.Update(dataSetUpdate);

			// The three commands are created together on the first call, so a non-null insert
			// command means the update and delete commands exist too.
			if (AdapterCommands.InsertCommand == null)
			{
				// update all the commands frsom the stored procedures
				DbConnection.Open();

				// insert command
				IDbCommand insertCommand =  DataObjectFactory.CreateCommand(DbConnection,CommandType.StoredProcedure);
				insertCommand.CommandText = InsertCommandName;
				// After each insert the first returned row is written back into the DataRow,
				// carrying values the procedure produces.
				insertCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddInsertCommandParameters(insertCommand);
				AdapterCommands.InsertCommand = insertCommand;
            
				// update command
				IDbCommand updateCommand =  DataObjectFactory.CreateCommand(DbConnection,CommandType.StoredProcedure);
				updateCommand.CommandText = UpdateCommandName;
				updateCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddUpdateCommandParameters(updateCommand);
				AdapterCommands.UpdateCommand = updateCommand;

				// delete command
				IDbCommand deleteCommand =  DataObjectFactory.CreateCommand(DbConnection,CommandType.StoredProcedure);
				deleteCommand.CommandText = DeleteCommandName;
				// The delete command sets no UpdatedRowSource, so nothing is read back from it.
				AddDeleteCommandParameters(deleteCommand);
				AdapterCommands.DeleteCommand = deleteCommand;
			}
			else
			{
				//add connection and transaction
				DbConnection.Open();

				// Reused commands are pointed at the current connection and transaction, since
				// UseConnectionAndTransaction may have changed them since they were built.
				AdapterCommands.InsertCommand.Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.InsertCommand.Transaction = (IDbTransaction)DbConnection.Transaction;

				AdapterCommands.UpdateCommand.Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.UpdateCommand.Transaction = (IDbTransaction)DbConnection.Transaction;

				AdapterCommands.DeleteCommand.Connection = (IDbConnection)DbConnection.Connection;
				AdapterCommands.DeleteCommand.Transaction = (IDbTransaction)DbConnection.Transaction;
			}

			// The connection opened above is closed in finally, whether Adapter.Update succeeds or
			// throws.
			try
			{
				return rowsUpdated + Adapter.Update(dataSetUpdate);
			}
			finally
			{
				DbConnection.Close();
			}
		}

		public override int Fill(DataSet dataSetFill)
		{
			int rowsAdded = base.Fill(dataSetFill);

			// Built again on each Fill with a stored procedure type, so the select-all name is
			// looked up at call time.
			IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection,CommandType.StoredProcedure);
			selectCommand.CommandText = SelectAllCommandName;

			return rowsAdded + LoadFromCommand(dataSetFill,selectCommand);
		}

		public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			// A null query is rejected before any command is created.
			if (queryDefinition == null)
			{
				throw new ArgumentNullException("queryDefinition");
			}

			IDbCommand selectCommand = DataObjectFactory.CreateCommand(DbConnection,CommandType.Text);

			// An empty table name falls back to the mapped table so the rows join the usual
			// DataTable.
			if (queryDefinition.TableName.Length == 0)
			{
				queryDefinition.TableName = "qrySchemaIndexColumnList";
			}

			// The query fills in the command text, and LoadFromCommand then loads the results.
			queryDefinition.BuildCommand(selectCommand);

			return (LoadFromCommand(dataSetFill,selectCommand));
		}
		
	}
	
	
}

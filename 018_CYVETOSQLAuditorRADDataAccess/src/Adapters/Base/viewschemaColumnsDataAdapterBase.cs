/*
 * Reads and writes viewschemaColumns rows through stored procedures; each row carries owner,
 * object and column names, type and size, default, rule, identity, collation and count fields. The
 * parameterless constructor sets the four procedure names and maps the adapter's result table.
 * Insert and update bind the same 28 fields in the same order. Update creates the three write
 * commands the first time it runs and caches them, then on later calls re-points them at the
 * current connection and transaction. Fill runs the SelectAll procedure after the base fill.
 * FillByQuery runs a text command built by the caller's Query.
 */
using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
	using System;
	using System.Data;
	using System.Data.OleDb;
	using System.Data.SqlClient;
	using System.Data.Common;
	
	using CYVETO.SQLAuditor.RAD.Common;
	using DataAccess.Adapters;

	public abstract class viewschemaColumnsDataAdapterBase: DataAccessObject
	{		
		
		
		protected string SelectByCommandName = "gp_viewschemaColumns_SelectBy" ;

		/// <summary>
		/// Runs the parameterless constructor first, so names and mapping exist before
		/// UseConnectionAndTransaction attaches the supplied connection and its transaction.
		/// </summary>
		protected viewschemaColumnsDataAdapterBase(DatabaseConnection dbconnection): this()
		{
			this.UseConnectionAndTransaction( dbconnection );
		}				

		public viewschemaColumnsDataAdapterBase()
		{
			InsertCommandName = "gp_viewschemaColumns_Insert";
			UpdateCommandName = "gp_viewschemaColumns_Update";
			DeleteCommandName = "gp_viewschemaColumns_Delete";
			SelectAllCommandName =  "gp_viewschemaColumns_SelectAll";
			// Renames the adapter's default result table "Table" to viewschemaColumns, so Fill and
			// LoadFromCommand place rows in a DataTable with that name.
			Adapter.TableMappings.Add("Table", "viewschemaColumns");
		}
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}
		
		
		protected override void AddInsertCommandParameters(IDbCommand insertCommand)
		{
			// Base parameters are added first, then the 28 fields in a fixed order that must line
			// up with the insert procedure wherever binding is by position.
			// AddUpdateCommandParameters repeats the same list in the same order, so a field added
			// or moved here needs the same change there.
			base.AddInsertCommandParameters(insertCommand);
			
			// Text fields are sent as variable-length Unicode strings with a declared size of 255.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectOwner", "ObjectOwner", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectName", "ObjectName", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectType", "ObjectType", OleDbType.VarWChar, 255));
			// Key and the other Boolean parameters carry true/false flags, while size fields such
			// as Length, Precision and Scale use 32-bit Integer.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Key", "Key", OleDbType.Boolean));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Datatype", "Datatype", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Length", "Length", OleDbType.Integer));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Precision", "Precision", OleDbType.Integer));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Scale", "Scale", OleDbType.Integer));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Allow_Nulls", "Allow_Nulls", OleDbType.Boolean));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Default_Value", "Default_Value", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Default_Object", "Default_Object", OleDbType.Boolean));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Default_Owner", "Default_Owner", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Rule", "Rule", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Rule_Owner", "Rule_Owner", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Identity", "Identity", OleDbType.Boolean));
			// Identity_Seed and Identity_Increment are 32-bit Integer, so a seed or step outside
			// that range cannot pass through these parameters.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Identity_Seed", "Identity_Seed", OleDbType.Integer));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Identity_Increment", "Identity_Increment", OleDbType.Integer));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Is_RowGUID", "Is_RowGUID", OleDbType.Boolean));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Formula", "Formula", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Collation", "Collation", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Description", "Description", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Order", "Order", OleDbType.Integer));
			// RecCount, UniqueCount and EmptyNotNULLStringCount are 32-bit counts.
			// UniquePercentage alone is SmallInt, a 16-bit value that must stay within -32768 to
			// 32767.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@RecCount", "RecCount", OleDbType.Integer));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@UniqueCount", "UniqueCount", OleDbType.Integer));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@UniquePercentage", "UniquePercentage", OleDbType.SmallInt));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@IsClusteredIndexCandidate", "IsClusteredIndexCandidate", OleDbType.Boolean));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@EmptyNotNULLStringCount", "EmptyNotNULLStringCount", OleDbType.Integer));

		}
		protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
		{
			// Same base-first order and same 28 fields as the insert list. Only the command they
			// are added to differs, so the update procedure receives every field, not just changed
			// ones.
			base.AddUpdateCommandParameters(updateCommand);
			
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
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Default_Value", "Default_Value", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Default_Object", "Default_Object", OleDbType.Boolean));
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
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Order", "Order", OleDbType.Integer));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@RecCount", "RecCount", OleDbType.Integer));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@UniqueCount", "UniqueCount", OleDbType.Integer));
			// Kept as SmallInt here as well, so insert and update send UniquePercentage with the
			// same width.
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@UniquePercentage", "UniquePercentage", OleDbType.SmallInt));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@IsClusteredIndexCandidate", "IsClusteredIndexCandidate", OleDbType.Boolean));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@EmptyNotNULLStringCount", "EmptyNotNULLStringCount", OleDbType.Integer));

		}
		
		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
		{			
			// Delete gets no fields of its own; it carries only whatever parameters the base adds.
			base.AddDeleteCommandParameters(deleteCommand);		
		}
		
		
		public override int Update(DataSet dataSetUpdate)
		{
			// The base result is added to the adapter's count, so 2 from the base and 5 rows saved
			// by Adapter.Update return 7.
			int rowsAffected = base.Update(dataSetUpdate);
			
			// The insert command stands in for all three cached commands: they are created
			// together in this branch, so a non-null insert command means the update and delete
			// commands were set up on an earlier call.
			if (this.AdapterCommands.InsertCommand == null)
			{	
				//Insert Command
				this.DbConnection.Open();
				IDbCommand insertCommand = DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
				insertCommand.CommandText = InsertCommandName;
				// Insert and update copy the first record their procedure returns back into the
				// saved DataRow; delete sets no such source, since a deleted row has nothing to
				// refresh.
				insertCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				
				this.AddInsertCommandParameters(insertCommand);
				this.AdapterCommands.InsertCommand = insertCommand;

				//Update Command
				IDbCommand updateCommand = DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
				updateCommand.CommandText = UpdateCommandName;
				updateCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				this.AddUpdateCommandParameters(updateCommand);
				this.AdapterCommands.UpdateCommand = updateCommand;

				//Delete Command
				IDbCommand deleteCommand = DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
				deleteCommand.CommandText = DeleteCommandName;
				this.AddDeleteCommandParameters(deleteCommand);
				this.AdapterCommands.DeleteCommand = deleteCommand;
				
			}
			else
			{
				// Commands cached on an earlier call still point at the connection and transaction
				// current then, so each one is rebound before the adapter uses it.
				this.DbConnection.Open();
				this.AdapterCommands.InsertCommand.Connection = (IDbConnection)this.DbConnection.Connection ;
				this.AdapterCommands.InsertCommand.Transaction = (IDbTransaction)this.DbConnection.Transaction ;
				this.AdapterCommands.UpdateCommand.Connection = (IDbConnection)this.DbConnection.Connection ;
				this.AdapterCommands.UpdateCommand.Transaction = (IDbTransaction)this.DbConnection.Transaction ;
				this.AdapterCommands.DeleteCommand.Connection = (IDbConnection)this.DbConnection.Connection ;
				this.AdapterCommands.DeleteCommand.Transaction = (IDbTransaction)this.DbConnection.Transaction ;
			}
			try
			{
				return rowsAffected + Adapter.Update(dataSetUpdate);
			}
			finally
			{
				// The finally block closes the connection whether Adapter.Update succeeds or
				// throws partway through the rows.
				this.DbConnection.Close();
			}
		}
		public override int Fill(DataSet dataSetFill)
		{
			// Fill runs the base fill, then the SelectAll procedure on a fresh command each time,
			// and returns the sum of both counts.
			int rowsAffected = base.Fill(dataSetFill);

			IDbCommand SelectCommand = DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
			SelectCommand.CommandText = SelectAllCommandName;
			return rowsAffected + LoadFromCommand(dataSetFill, SelectCommand);
		}
		public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			// A null query fails at once with ArgumentNullException, before any command is
			// created.
			if (queryDefinition == null)
			{
				throw new ArgumentNullException("queryDefinition");
			}
			IDbCommand fillCommand = DataObjectFactory.CreateCommand(this.DbConnection, CommandType.Text);
			// When the caller leaves TableName empty, it is set to viewschemaColumns on the
			// caller's own Query before BuildCommand writes the command text.
			if(queryDefinition.TableName.Length == 0)
			{
				queryDefinition.TableName = "viewschemaColumns";
			}
			queryDefinition.BuildCommand(fillCommand);
			return LoadFromCommand(dataSetFill, fillCommand);
		}

	}
}

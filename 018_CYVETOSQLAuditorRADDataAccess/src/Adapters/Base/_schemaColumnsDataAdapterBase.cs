/*
 * Abstract adapter that moves rows of the "_schemaColumns" DataSet table to and from the database
 * through stored procedures. The constructor sets the procedure names and the table mapping.
 * Update builds the insert, update and delete commands on its first call and reuses them on later
 * calls. Fill, FillByQuery and FillByObjectOwnerAndObjectNameAndName each build one read command
 * and hand it to LoadFromCommand. All commands and parameters come from DataObjectFactory and run
 * on DbConnection, which a caller can replace through the constructor that takes a
 * DatabaseConnection.
 */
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
	/// Strongly-typed data adapter that wraps a .NET IDataAdapter object and implements all database commands required to manage the collection of _schemaColumns objects
	/// </summary>
	public abstract class _schemaColumnsDataAdapterBase : DataAccessObject
	{
      /// <summary>
      /// Initializes a new instance of the data access object using the predefined connection and transaction objects provided by the calling object
      /// </summary>
      protected _schemaColumnsDataAdapterBase(DatabaseConnection dbconnection) : this()
      {
         // The parameterless constructor runs first through this(), so command names and the table
         // mapping already exist when the caller's connection and transaction are attached here.
         this.UseConnectionAndTransaction(dbconnection);
			
      }

      #region variables
      /// <summary>
      /// Stored procedure used by FillByObjectOwnerAndObjectNameAndName. It is a protected,
      /// writable field, so a subclass can point the keyed select at another procedure before
      /// calling it.
      /// </summary>
      protected string SelectByObjectOwnerAndObjectNameAndNameCommandName = "gp__schemaColumns_SelectByObjectOwnerAndObjectNameAndName";
      #endregion

      #region constructor
      public _schemaColumnsDataAdapterBase()
		{
      // Update reads these names when it first builds its commands, and Fill reads
      // SelectAllCommandName on every call. Changing them after the first Update has no effect on
      // the cached commands.
      InsertCommandName = "gp__schemaColumns_Insert";
      UpdateCommandName = "gp__schemaColumns_Update";
      DeleteCommandName = "gp__schemaColumns_Delete";
      SelectAllCommandName = "gp__schemaColumns_SelectAll";
			// Maps the adapter's default source table name "Table" to the DataSet table
			// "_schemaColumns", so loaded rows land there and Update reads changes from there.
			Adapter.TableMappings.Add("Table", "_schemaColumns");
		}
		#endregion

		#region command utilities
      /// <summary>
      /// Override that returns the factory from CommonFactory instead of the base class's own
      /// choice.
      /// </summary>
      protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
      {
         return CommonFactory.CreateDataObjectFactory();
      }
		
		/// <summary>
		/// The base parameters are added first and the column parameters follow in a fixed order.
		/// Each parameter names its source column, so the adapter takes the value from that column
		/// of every inserted row.
		/// </summary>
		protected override void AddInsertCommandParameters(IDbCommand insertCommand)
		{
			base.AddInsertCommandParameters(insertCommand);
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectOwner", "ObjectOwner", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectName", "ObjectName", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectType", "ObjectType", OleDbType.VarWChar, 255));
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
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Identity_Seed", "Identity_Seed", OleDbType.Integer));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Identity_Increment", "Identity_Increment", OleDbType.Integer));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Is_RowGUID", "Is_RowGUID", OleDbType.Boolean));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Formula", "Formula", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Collation", "Collation", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Description", "Description", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Order", "Order", OleDbType.Integer));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@RecCount", "RecCount", OleDbType.Integer));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@UniqueCount", "UniqueCount", OleDbType.Integer));
			// UniquePercentage is the only SmallInt here. Every other numeric column is Integer,
			// and every text column is VarWChar sized 255.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@UniquePercentage", "UniquePercentage", OleDbType.SmallInt));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@IsClusteredIndexCandidate", "IsClusteredIndexCandidate", OleDbType.Boolean));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@EmptyNotNULLStringCount", "EmptyNotNULLStringCount", OleDbType.Integer));
      }
		
		protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
		{
			base.AddUpdateCommandParameters(updateCommand);
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectOwnerOriginal", "ObjectOwner", OleDbType.VarWChar, 255, System.Data.DataRowVersion.Original));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectOwner", "ObjectOwner", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectNameOriginal", "ObjectName", OleDbType.VarWChar, 255, System.Data.DataRowVersion.Original));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectName", "ObjectName", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@NameOriginal", "Name", OleDbType.VarWChar, 255, System.Data.DataRowVersion.Original));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 255));
			// Non-key columns are sent only in their current version, with the same types and
			// sizes as in the insert command.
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
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@UniquePercentage", "UniquePercentage", OleDbType.SmallInt));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@IsClusteredIndexCandidate", "IsClusteredIndexCandidate", OleDbType.Boolean));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@EmptyNotNULLStringCount", "EmptyNotNULLStringCount", OleDbType.Integer));
      }
		
		/// <summary>
		/// Only the three key columns are passed, so the delete procedure identifies the row by
		/// ObjectOwner, ObjectName and Name alone.
		/// </summary>
		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
		{
			base.AddDeleteCommandParameters(deleteCommand);
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectOwner", "ObjectOwner", OleDbType.VarWChar, 255));
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectName", "ObjectName", OleDbType.VarWChar, 255));
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 255));
		}
		
		/// <summary>
		/// The result is base.Update's count plus the rows this adapter writes. The connection is
		/// opened for the write and closed again in the finally block.
		/// </summary>
		public override int Update(DataSet dataSetUpdate)
		{
			// base.Update runs before the commands below are built or rebound, and before the
			// adapter writes anything.
			int rowsAffected = base.Update(dataSetUpdate);
			// Create insert, update and delete commands
			if (this.AdapterCommands.InsertCommand == null)
			{
				// The connection is opened before the commands are created from it, and it stays
				// open through Adapter.Update.
				this.DbConnection.Open();

				IDbCommand command;
				// Insert command
				command = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
				command.CommandText = this.InsertCommandName;
				// After each insert, the values in the first record returned by the procedure are
				// copied back into the DataRow. The delete command does not set this property.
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
				// On later calls the cached commands are reattached to the current connection and
				// transaction. This keeps them in step if DbConnection's connection or transaction
				// has changed since the commands were built.
				this.DbConnection.Open();
				this.AdapterCommands.InsertCommand.Connection = (IDbConnection)this.DbConnection.Connection;
				this.AdapterCommands.InsertCommand.Transaction = (IDbTransaction)this.DbConnection.Transaction;
				this.AdapterCommands.UpdateCommand.Connection = (IDbConnection)this.DbConnection.Connection;
				this.AdapterCommands.UpdateCommand.Transaction = (IDbTransaction)this.DbConnection.Transaction;
				this.AdapterCommands.DeleteCommand.Connection = (IDbConnection)this.DbConnection.Connection;
				this.AdapterCommands.DeleteCommand.Transaction = (IDbTransaction)this.DbConnection.Transaction;
			}
			try
			{
				// Example: if base.Update returns 0 and the adapter writes 3 changed rows, Update
				// returns 3.
				return (rowsAffected + this.Adapter.Update(dataSetUpdate));
			}
			finally
			{
				// Runs even when Adapter.Update throws, so the connection opened above is closed
				// on both success and failure.
				this.DbConnection.Close();
			}
		}
		#endregion

		#region fill methods
		/// <summary>Fills a _schemaColumnsDataSet with the all _schemaColumns objects</summary>
		/// <param name="dataSetFill">The <see cref="_schemaColumnsDataSet" /> that is to be filled with object data</param>
		/// <returns>
		/// <p>Integer indicating the number of rows placed into the DataSet</p>
		/// </returns>
		public override int Fill(DataSet dataSetFill)
		{
			// The base class's own fill count is added to the rows loaded by the select-all
			// procedure. Rows from both land in the same DataSet.
			int rowsFilled = base.Fill(dataSetFill);
			IDbCommand command = DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
			command.CommandText = SelectAllCommandName;
			return rowsFilled + LoadFromCommand(dataSetFill, command);
		}

      /// <summary>
      /// Builds a text command from a query object instead of a stored procedure.
      /// </summary>
      public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
      {
         // A null query is rejected before any command is created.
         if (queryDefinition == null)
         {
            throw new ArgumentNullException("queryDefinition");
         }

         IDbCommand command = DataObjectFactory.CreateCommand(this.DbConnection, CommandType.Text);
         // An empty TableName is replaced on the caller's own Query object. The default
         // "view_schemaColumns" therefore stays on that object if it is reused.
         if (queryDefinition.TableName.Length == 0)
         {
            queryDefinition.TableName = "view_schemaColumns";
         }
         // BuildCommand writes the SQL text and parameters into the command, which is why the
         // command type is Text.
         queryDefinition.BuildCommand(command);
         // Unlike Fill, base.Fill is not called, so only rows from the built query are counted.
         return LoadFromCommand(dataSetFill, command);
      }

		/// <summary>
		/// Loads the rows matching the three key values through
		/// SelectByObjectOwnerAndObjectNameAndNameCommandName. The values are bound directly as
		/// parameter values, not as source columns, and LoadFromCommand's row count is returned.
		/// </summary>
		public int FillByObjectOwnerAndObjectNameAndName(DataSet dataSetFill, System.String ObjectOwner, System.String ObjectName, System.String Name)
    {
         IDbCommand command = DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
         command.CommandText = SelectByObjectOwnerAndObjectNameAndNameCommandName;
         // Each key value is sent as VarWChar sized 255, matching the size used for the same
         // columns in the insert, update and delete commands.
         command.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectOwner", OleDbType.VarWChar, 255, ObjectOwner));
         command.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ObjectName", OleDbType.VarWChar, 255, ObjectName));
         command.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name", OleDbType.VarWChar, 255, Name));
         return LoadFromCommand(dataSetFill, command);
    }
	#endregion
}
}

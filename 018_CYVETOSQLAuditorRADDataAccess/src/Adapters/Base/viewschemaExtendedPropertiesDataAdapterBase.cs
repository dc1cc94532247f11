using System;
using System.Data;
using System.Data.SqlTypes;
using System.Data.OleDb;


using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.DataAccess;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
	/// <summary>
	/// The base SqlClient data adapter for the DataAccess subsystem 
	/// and the viewschemaExtendedProperties business object.
	/// </summary>
	public abstract class viewschemaExtendedPropertiesDataAdapterBase : DataAccessObject
	{
		/// <summary>
		/// Protected internal constructor for data adapter. Any data adapter that inherits this 
		/// class must have a a database connection passed it via the constructor. If a constructor 
		/// is not defined in the child class than the data object factory will fail to create the 
		/// adapter. Child constructors should match the one defined here.
		/// </summary>
		protected viewschemaExtendedPropertiesDataAdapterBase(DatabaseConnection dbconnection) : this() 
		{
			// The connection passed in replaces the default one, so Fill and Update on this
			// instance run on it and any transaction it carries.
			UseConnectionAndTransaction(dbconnection);
		}

		// Database Stored Procedure Command Names
		protected string SelectByLevel0TypeAndLevel0NameAndLevel1TypeAndLevel1NameAndLevel2TypeAndLevel2NameAndNameCommandName = "gp_viewschemaExtendedProperties_SelectByLevel0TypeAndLevel0NameAndLevel1TypeAndLevel1NameAndLevel2TypeAndLevel2NameAndName";

		/// <summary>
		/// Public constructor for data adapter that sets the CommandText for each database 
		/// interaction to the instance stored procedure names.
		/// </summary>
		public viewschemaExtendedPropertiesDataAdapterBase() : base()
		{
			InsertCommandName = "gp_viewschemaExtendedProperties_Insert";
			UpdateCommandName = "gp_viewschemaExtendedProperties_Update";
			DeleteCommandName = "gp_viewschemaExtendedProperties_Delete";
			SelectAllCommandName = "gp_viewschemaExtendedProperties_SelectAll";
			// Rows returned under the default "Table" name land in a DataTable named
			// viewschemaExtendedProperties; Update reads changes from that same table.
			Adapter.TableMappings.Add("Table","viewschemaExtendedProperties");
		}


		/// <summary>
		/// Each data adapter should override this method to return the class 
		/// data access layer class factory.
		/// </summary>
		/// <returns>DatabaseAccessObjectFactory</returns>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory() 
		{
			return CommonFactory.CreateDataObjectFactory();
		}


		/// <summary>
		/// The AddInsertCommandParameters method specifies the list of command parameters. This list 
		/// includes mapping the parameters to the associated columns in the DataTable. The source column 
		/// specified in the command parameter does not need to exist in the table that is being inserted, 
		/// but it does need to exist in the DataSet. If the source column does not exist in the DataSet then 
		/// an error will be thrown when the Insert - SqlCommand is act
		/// </summary>
		protected override void AddInsertCommandParameters(IDbCommand insertCommand) 
		{
			base.AddInsertCommandParameters(insertCommand);
			// The seven Level and Name columns together form the key; each is sent as VarWChar up
			// to 255 characters.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Level0Type","Level0Type",OleDbType.VarWChar,255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Level0Name","Level0Name",OleDbType.VarWChar,255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Level1Type","Level1Type",OleDbType.VarWChar,255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Level1Name","Level1Name",OleDbType.VarWChar,255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Level2Type","Level2Type",OleDbType.VarWChar,255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Level2Name","Level2Name",OleDbType.VarWChar,255));
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name","Name",OleDbType.VarWChar,255));
			// Value has no size given, unlike the key columns.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Value","Value",OleDbType.VarWChar));
		}


		/// <summary>
		/// The AddUpdateCommandParameters method specifies the list of command parameters. This list 
		/// includes mapping the parameters to the associated columns in the DataTable. The source column 
		/// specified in the command parameter does not need to exist in the table that is being updated, 
		/// but it does need to exist in the DataSet. If the source column does not exist in the DataSet then 
		/// an error will be thrown when the Update - SqlCommand is act
		/// </summary>
		protected override void AddUpdateCommandParameters(IDbCommand updateCommand) 
		{
			base.AddUpdateCommandParameters(updateCommand);
			// Each key column is sent twice: the Original value finds the stored row and the
			// current value is written, so any of the seven parts can change in one update.
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Level0TypeOriginal","Level0Type",OleDbType.VarWChar,255,DataRowVersion.Original));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Level0Type","Level0Type",OleDbType.VarWChar,255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Level0NameOriginal","Level0Name",OleDbType.VarWChar,255,DataRowVersion.Original));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Level0Name","Level0Name",OleDbType.VarWChar,255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Level1TypeOriginal","Level1Type",OleDbType.VarWChar,255,DataRowVersion.Original));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Level1Type","Level1Type",OleDbType.VarWChar,255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Level1NameOriginal","Level1Name",OleDbType.VarWChar,255,DataRowVersion.Original));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Level1Name","Level1Name",OleDbType.VarWChar,255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Level2TypeOriginal","Level2Type",OleDbType.VarWChar,255,DataRowVersion.Original));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Level2Type","Level2Type",OleDbType.VarWChar,255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Level2NameOriginal","Level2Name",OleDbType.VarWChar,255,DataRowVersion.Original));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Level2Name","Level2Name",OleDbType.VarWChar,255));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@NameOriginal","Name",OleDbType.VarWChar,255,DataRowVersion.Original));
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name","Name",OleDbType.VarWChar,255));
			// Value has no Original copy because it is not part of the row's identity.
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Value","Value",OleDbType.VarWChar));
		}


		/// <summary>
		/// The AddDeleteCommandParameters method specifies the list of command parameters. This list 
		/// includes mapping the parameters to the collection of values used to identify the specific rows to 
		/// purge from the database.
		/// </summary>
		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand) 
		{
			base.AddDeleteCommandParameters(deleteCommand);
			// The delete command sends all seven key columns and no Value.
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Level0Type","Level0Type",OleDbType.VarWChar,255));
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Level0Name","Level0Name",OleDbType.VarWChar,255));
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Level1Type","Level1Type",OleDbType.VarWChar,255));
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Level1Name","Level1Name",OleDbType.VarWChar,255));
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Level2Type","Level2Type",OleDbType.VarWChar,255));
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Level2Name","Level2Name",OleDbType.VarWChar,255));
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name","Name",OleDbType.VarWChar,255));
		}


		/// <summary>
		/// The Update method takes a DataSet, inspects it for changed records, and deletes, inserts, and 
		/// updates the underlying database in accordance with each modified row. This method requires 
		/// that the insert, update, and deletion commands be correctly defined for the DataAccessObject 
		/// before use.
		/// </summary>
		public override int Update(DataSet dataSetUpdate) 
		{
			// The base result is added to the rows written below, so the return value counts both.
			int rowsAffected = base.Update(dataSetUpdate);

			// Commands are built once, on the first Update, and kept in AdapterCommands; later
			// calls reuse them and ignore changes to the command names.
			if(AdapterCommands.InsertCommand == null) 
			{
				DbConnection.Open();

				//
				// Setup Insert Command
				//
				IDbCommand cmdInsert = DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
				cmdInsert.CommandText = this.InsertCommandName;
				// FirstReturnedRecord copies the first row returned by the procedure back into the
				// DataRow, so values the database sets appear in the DataSet after the save.
				cmdInsert.UpdatedRowSource = System.Data.UpdateRowSource.FirstReturnedRecord;
				AddInsertCommandParameters(cmdInsert);
				AdapterCommands.InsertCommand = cmdInsert;

				//
				// Setup Update Command
				//
				IDbCommand cmdUpdate = DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
				cmdUpdate.CommandText = this.UpdateCommandName;
				cmdUpdate.UpdatedRowSource = System.Data.UpdateRowSource.FirstReturnedRecord;
				AddUpdateCommandParameters(cmdUpdate);
				AdapterCommands.UpdateCommand = cmdUpdate;

				//
				// Setup Delete Command
				//
				IDbCommand cmdDelete = DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
				cmdDelete.CommandText = this.DeleteCommandName;
				AddDeleteCommandParameters(cmdDelete);
				AdapterCommands.DeleteCommand = cmdDelete;
			}
			else 
			{
				// Reused commands still point at the connection and transaction from the call that
				// built them, so they are pointed again at the current ones before the adapter
				// runs.
				DbConnection.Open();

				// Reset connection and transaction information
				AdapterCommands.InsertCommand.Connection = this.DbConnection.Connection;
				AdapterCommands.InsertCommand.Transaction = this.DbConnection.Transaction;
				AdapterCommands.UpdateCommand.Connection = this.DbConnection.Connection;
				AdapterCommands.UpdateCommand.Transaction = this.DbConnection.Transaction;
				AdapterCommands.DeleteCommand.Connection = this.DbConnection.Connection;
				AdapterCommands.DeleteCommand.Transaction = this.DbConnection.Transaction;
			}

			try 
			{
				// Inserts, updates and deletes for every changed row run in one call; the finally
				// closes the connection even if one of them throws.
				return (rowsAffected + Adapter.Update(dataSetUpdate));
			}
			finally 
			{ 
				this.DbConnection.Close();
			}
		}


		/// <summary>
		/// The Fill method is used to fill the DataSet with all of the records associated with the 
		/// select all command.
		/// </summary>
		public override int Fill(DataSet dataSetFill) 
		{
			// The base count is added to the rows loaded by the select-all procedure.
			int rowsAffected = base.Fill(dataSetFill);
			IDbCommand cmdSelect = DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
			cmdSelect.CommandText = SelectAllCommandName;

			return (rowsAffected + LoadFromCommand(dataSetFill, cmdSelect));
		}


		/// <summary>
		/// The FillByQuery method is used to fill the DataSet with all of the records associated with the 
		/// passed Query object. The Query object will generate a raw SQL statement instead of a stored 
		/// procedure.
		/// </summary>
		/// <param name="dataSetFill">DataSet to populate</param>
		/// <param name="queryDefinition">Query definition object</param>
		public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			if (queryDefinition == null) 
			{
				// Checked before any command is created, so a null query leaves the connection
				// untouched.
				throw new ArgumentNullException("queryDefinition");
			}

			IDbCommand cmdSelect = DataObjectFactory.CreateCommand(this.DbConnection, CommandType.Text);
			// An empty TableName falls back to the view; a name already set is kept and the
			// caller's Query object is changed in place.
			if (queryDefinition.TableName.Length == 0) 
			{
				queryDefinition.TableName = "viewschemaExtendedProperties";
			}

			// BuildCommand writes raw SQL into the command, which is why it is created with
			// CommandType.Text.
			queryDefinition.BuildCommand(cmdSelect);
			return LoadFromCommand(dataSetFill, cmdSelect);
		}


		/// <summary>
		/// The FillByLevel0TypeAndLevel0NameAndLevel1TypeAndLevel1NameAndLevel2TypeAndLevel2NameAndName method is used to fill the DataSet with all of the records associated with the 
		/// FillByLevel0TypeAndLevel0NameAndLevel1TypeAndLevel1NameAndLevel2TypeAndLevel2NameAndName stored procedure.
		/// </summary>
		public int FillByLevel0TypeAndLevel0NameAndLevel1TypeAndLevel1NameAndLevel2TypeAndLevel2NameAndName(DataSet dataSetFill,string Level0Type,string Level0Name,string Level1Type,string Level1Name,string Level2Type,string Level2Name,string Name) 
		{
			IDbCommand cmdSelect = DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
			cmdSelect.CommandText = SelectByLevel0TypeAndLevel0NameAndLevel1TypeAndLevel1NameAndLevel2TypeAndLevel2NameAndNameCommandName;

			// Add Parameters to SPROC
			cmdSelect.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Level0Type",OleDbType.VarWChar,255,Level0Type));
			cmdSelect.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Level0Name",OleDbType.VarWChar,255,Level0Name));
			cmdSelect.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Level1Type",OleDbType.VarWChar,255,Level1Type));
			cmdSelect.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Level1Name",OleDbType.VarWChar,255,Level1Name));
			cmdSelect.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Level2Type",OleDbType.VarWChar,255,Level2Type));
			cmdSelect.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Level2Name",OleDbType.VarWChar,255,Level2Name));
			cmdSelect.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Name",OleDbType.VarWChar,255,Name));

			return LoadFromCommand(dataSetFill, cmdSelect);
		}
	}
}

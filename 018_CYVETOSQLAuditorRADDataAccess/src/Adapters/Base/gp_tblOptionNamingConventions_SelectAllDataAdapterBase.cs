/*
 * Maps the gp_tblOptionNamingConventions_SelectAll table to stored procedures that read and write
 * rows keyed by a short text PrefixID, each holding ObjectType, Description, PrefixValue,
 * PrefixDefaultValue and OrderByIndex. The parameterless constructor sets the insert, update,
 * delete and select-all procedure names and the result table mapping. The connection-taking
 * constructor then adopts an existing connection and transaction. Reads go through Fill,
 * FillByQuery or FillByPrefixID, each of which builds one command for LoadFromCommand. Update
 * creates its write commands lazily on first use and afterwards only rebinds them to the current
 * connection and transaction.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
	using System;
	using System.Data;
	using System.Data.OleDb;
	using System.Data.SqlClient;

	using global::RAD.AppFramework;
	using global::RAD.AppFramework.Data;
	using global::RAD.AppFramework.QueryObjects;

	using CYVETO.SQLAuditor.RAD.DataAccess;
	using CYVETO.SQLAuditor.RAD.DataAccess.Readers;
	using CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base;

	/// <summary>
	/// Base class implementation of the gp_tblOptionNamingConventions_SelectAllDataAdapterBase.
	/// </summary>
	public abstract class gp_tblOptionNamingConventions_SelectAllDataAdapterBase : DataAccessObject
	{
		/// <summary>
		/// A default constructor that instantiates the object using the connection string of the factory.
		/// </summary>
		protected gp_tblOptionNamingConventions_SelectAllDataAdapterBase(DatabaseConnection dbconnection) : this()
		{
			// By the time this runs, this() has already set the procedure names and table mapping,
			// so the connection and transaction are adopted by a fully configured adapter.
			this.UseConnectionAndTransaction(dbconnection);
		}

        /// <summary>
        /// Procedure name read only by FillByPrefixID; being a field initializer, it is assigned
        /// before any constructor body and can be overridden by a derived class.
        /// </summary>
        protected string SelectByPrefixIDCommandName = "gp_gp_tblOptionNamingConventions_SelectAll_SelectByPrefixID";
        
        /// <summary>
		/// A default constructor that instantiates the object using the connection string of the base object.
		/// </summary>
		public gp_tblOptionNamingConventions_SelectAllDataAdapterBase() : base()
		{
			InsertCommandName = "gp_gp_tblOptionNamingConventions_SelectAll_Insert";
			UpdateCommandName = "gp_gp_tblOptionNamingConventions_SelectAll_Update";
			DeleteCommandName = "gp_gp_tblOptionNamingConventions_SelectAll_Delete";
			SelectAllCommandName = "gp_gp_tblOptionNamingConventions_SelectAll_SelectAll";
			
			// Renames the adapter's default "Table" result so filled rows go into a DataTable
			// named gp_tblOptionNamingConventions_SelectAll, the name FillByQuery also falls back
			// to.
			Adapter.TableMappings.Add("Table", "gp_tblOptionNamingConventions_SelectAll");
		}

		#region AdapterBase Methods
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			// Uses the shared factory from CommonFactory instead of the base class's own choice.
			return CYVETO.SQLAuditor.RAD.Common.CommonFactory.CreateDataObjectFactory();
		}
		
		protected override void AddInsertCommandParameters(IDbCommand insertCommand)
		{
			// After the base parameters, each column gets one parameter bound to the source column
			// of the same name, so its value is read from the row being inserted.
			base.AddInsertCommandParameters(insertCommand);

			// PrefixID is declared as VarWChar of size 10 here and in the update, delete and
			// FillByPrefixID parameters, so all four agree on the key's width.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter(
				"@PrefixID", 
				"PrefixID",
				System.Data.OleDb.OleDbType.VarWChar,
				10)
			);
			
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter(
				"@ObjectType", 
				"ObjectType",
				System.Data.OleDb.OleDbType.VarWChar,
				16)
			);
			
			// Column widths differ per field: ObjectType 16, Description 25, PrefixValue 255 and
			// PrefixDefaultValue 10 characters.
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter(
				"@Description", 
				"Description",
				System.Data.OleDb.OleDbType.VarWChar,
				25)
			);
			
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter(
				"@PrefixValue", 
				"PrefixValue",
				System.Data.OleDb.OleDbType.VarWChar,
				255)
			);
			
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter(
				"@PrefixDefaultValue", 
				"PrefixDefaultValue",
				System.Data.OleDb.OleDbType.VarWChar,
				10)
			);
			
			insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter(
				"@OrderByIndex", 
				"OrderByIndex",
				System.Data.OleDb.OleDbType.Integer)
			);
			
		}

		protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
		{
			base.AddUpdateCommandParameters(updateCommand);

			// Only the key gets an Original-version copy: @PrefixIDOriginal holds PrefixID as it
			// was when loaded, so a row whose PrefixID was edited can still be matched to its
			// stored record.
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter(
				"@PrefixIDOriginal", 
				"PrefixID",
				System.Data.OleDb.OleDbType.VarWChar,
				10,
				DataRowVersion.Original)
			);
			
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter(
				"@PrefixID", 
				"PrefixID",
				System.Data.OleDb.OleDbType.VarWChar,
				10)
			);
			
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter(
				"@ObjectType", 
				"ObjectType",
				System.Data.OleDb.OleDbType.VarWChar,
				16)
			);
			
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter(
				"@Description", 
				"Description",
				System.Data.OleDb.OleDbType.VarWChar,
				25)
			);
			
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter(
				"@PrefixValue", 
				"PrefixValue",
				System.Data.OleDb.OleDbType.VarWChar,
				255)
			);
			
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter(
				"@PrefixDefaultValue", 
				"PrefixDefaultValue",
				System.Data.OleDb.OleDbType.VarWChar,
				10)
			);
			
			updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter(
				"@OrderByIndex", 
				"OrderByIndex",
				System.Data.OleDb.OleDbType.Integer)
			);
			
		}

		protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
		{
			base.AddDeleteCommandParameters(deleteCommand);
			// Delete identifies the row by PrefixID alone; no other column is sent.
			deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter(
				"@PrefixID", 
				"PrefixID",
				System.Data.OleDb.OleDbType.VarWChar,
				10)
			);
		}

		public override int Update(DataSet dataSetUpdate)
		{
			// The base update runs first, and its row count is included in the total returned
			// below.
			int rowsAffected = base.Update(dataSetUpdate);

			// Insert, update and delete commands are created as a set, so a null InsertCommand
			// signals that none exist yet; once built, they are reused on every later call.
			if (AdapterCommands.InsertCommand == null)
			{
				this.DbConnection.Open();
				IDbCommand insertCommand;

				insertCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
				insertCommand.CommandText = InsertCommandName;
				// FirstReturnedRecord writes the first row returned by the procedure back into the
				// DataRow, so database-side values reach the DataSet.
				insertCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddInsertCommandParameters(insertCommand);
				AdapterCommands.InsertCommand = insertCommand;

				IDbCommand updateCommand;
				updateCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
				updateCommand.CommandText = UpdateCommandName;
				updateCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
				AddUpdateCommandParameters(updateCommand);
				AdapterCommands.UpdateCommand = updateCommand;

				IDbCommand deleteCommand;
				deleteCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
				deleteCommand.CommandText = DeleteCommandName;
				AddDeleteCommandParameters(deleteCommand);
				AdapterCommands.DeleteCommand = deleteCommand;
			}
			else
			{
				// Ensure that connection is open
				this.DbConnection.Open();
				// Reused commands are rebound to the current connection and transaction, since
				// either may have changed since the commands were built.
				AdapterCommands.InsertCommand.Connection = (IDbConnection)this.DbConnection.Connection;
				AdapterCommands.InsertCommand.Transaction = (IDbTransaction)this.DbConnection.Transaction;
				AdapterCommands.UpdateCommand.Connection = (IDbConnection)this.DbConnection.Connection;
				AdapterCommands.UpdateCommand.Transaction = (IDbTransaction)this.DbConnection.Transaction;
				AdapterCommands.DeleteCommand.Connection = (IDbConnection)this.DbConnection.Connection;
				AdapterCommands.DeleteCommand.Transaction = (IDbTransaction)this.DbConnection.Transaction;
			}

			try
			{
				// Example: 1 row from the base update plus 4 applied by the adapter gives 5.
				return rowsAffected + Adapter.Update(dataSetUpdate);
			}
			finally
			{
				// Closing in finally releases the connection even if Adapter.Update throws.
				this.DbConnection.Close();
			}
		}

		public override int Fill(DataSet dataSetFill)
		{
			// Returns the base fill's count plus the rows loaded by the parameterless select-all
			// procedure.
			int c = base.Fill(dataSetFill);

			IDbCommand selectAllCommand;

			selectAllCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
			selectAllCommand.CommandText = SelectAllCommandName;
			return c + this.LoadFromCommand(dataSetFill, selectAllCommand);
		}

		public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			if(queryDefinition == null)
			{
				throw new ArgumentNullException("queryDefinition");
			}

			IDbCommand selectByQueryCommand;

			selectByQueryCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.Text);

			// When the Query has an empty TableName it is set to the mapped table name; the
			// caller's Query object keeps this change.
			if(queryDefinition.TableName.Length == 0)
			{
				queryDefinition.TableName = "gp_tblOptionNamingConventions_SelectAll";
			}
			// The Query populates the text command; this is the only read in the class that does
			// not call a stored procedure.
			queryDefinition.BuildCommand(selectByQueryCommand);

			return this.LoadFromCommand(dataSetFill, selectByQueryCommand);
		}

		#endregion

        #region Select Methods

        /// <summary>
        /// Does not call the base class; the returned count comes from LoadFromCommand alone.
        /// </summary>
        public int FillByPrefixID(DataSet dataSetFill, string PrefixID)
        {
            IDbCommand selectByCommand;

            selectByCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
            selectByCommand.CommandText = SelectByPrefixIDCommandName;
			// The argument value is placed in the parameter directly instead of being bound to a
			// DataSet column.
			selectByCommand.Parameters.Add(
				DataObjectFactory.CreateCommandParameter(
					"@PrefixID", 
					System.Data.OleDb.OleDbType.VarWChar,
					10,
					PrefixID)
				);
            
			return this.LoadFromCommand(dataSetFill, selectByCommand);
        }

		#endregion
	}
}

/*
 * Connects the viewschemaStoredProcedures data set table to stored procedures built from that
 * name, keyed on the integer ID column. The constructor sets the procedure names and maps the
 * adapter's "Table" to it, and the Add...Parameters overrides bind row columns, including the
 * CreateDate timestamp and the unsized SQLScript text, to procedure parameters. Update builds the
 * three write commands once, rebinds them to the current connection and transaction later, and
 * always closes the connection it opened. Fill, FillByQuery and FillByID build a new select
 * command each time and return what LoadFromCommand loads.
 */
using System;
using System.Data;
using System.Data.OleDb;

using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
    /// <summary>
    /// Provides access to the viewschemaStoredProcedures
    /// table in the database.
    /// </summary>
    public abstract class viewschemaStoredProceduresDataAdapterBase : DataAccessObject
    {
        /// <summary>
        /// The parameterless constructor runs first, so names and mapping are ready before the
        /// connection and transaction are attached.
        /// </summary>
        protected viewschemaStoredProceduresDataAdapterBase(DatabaseConnection dbconnection) : this()
        {
            this.UseConnectionAndTransaction(dbconnection);
        }

        #region enums

        #endregion

        #region Query Names

        #region Default

        #endregion

        #region ByID

        /// <summary>
        /// Resolves to "gp_viewschemaStoredProcedures_SelectByID", the procedure FillByID runs.
        /// </summary>
        protected string SelectByIDCommandName = "gp_" + "viewschemaStoredProcedures" + "_SelectByID";

        #endregion

        #endregion

        /// <summary>
        /// Example: the delete name becomes "gp_viewschemaStoredProcedures_Delete"; these names
        /// reach the commands only when Update first builds them.
        /// </summary>
        public viewschemaStoredProceduresDataAdapterBase() : base()
		{
			this.InsertCommandName = "gp_" + "viewschemaStoredProcedures" + "_Insert";
			this.UpdateCommandName = "gp_" + "viewschemaStoredProcedures" + "_Update";
			this.DeleteCommandName = "gp_" + "viewschemaStoredProcedures" + "_Delete";
			this.SelectAllCommandName = "gp_" + "viewschemaStoredProcedures" + "_SelectAll";

			// Maps the default source table "Table" to viewschemaStoredProcedures, the data set
			// table that fills write into and Update reads from.
			this.Adapter.TableMappings.Add("Table", "viewschemaStoredProcedures");
		}




        #region Object Factory

        /// <summary>
        /// Provides access to create framework objects
        /// </summary>
        protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
        {
            return CommonFactory.CreateDataObjectFactory();
        }

        #endregion

        #region Add Paramaters

        /// <summary>
        /// Each parameter reads the same-named row column; CreateDate is sent as a database
        /// timestamp, Encrypted and StartUp as booleans, and SQLScript without a declared size.
        /// </summary>
        protected override void AddInsertCommandParameters(IDbCommand insertCommand)
        {
            base.AddInsertCommandParameters(insertCommand);

            insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@ID", "ID", OleDbType.Integer));
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Owner", "Owner", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@CreateDate", "CreateDate", OleDbType.DBTimeStamp));
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Encrypted", "Encrypted", OleDbType.Boolean));
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@StartUp", "StartUp", OleDbType.Boolean));
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@SQLScript", "SQLScript", OleDbType.VarWChar));
        }

        protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
        {
            base.AddUpdateCommandParameters(updateCommand);

			// The original ID locates the stored row, so an edited ID can still be written back
			// next to @ID, which is created without a row version.
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@IDOriginal", "ID", OleDbType.Integer, DataRowVersion.Original));
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@ID", "ID", OleDbType.Integer));
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Name", "Name", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Owner", "Owner", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@CreateDate", "CreateDate", OleDbType.DBTimeStamp));
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Encrypted", "Encrypted", OleDbType.Boolean));
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@StartUp", "StartUp", OleDbType.Boolean));
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@SQLScript", "SQLScript", OleDbType.VarWChar));
        }

        protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
        {
            base.AddDeleteCommandParameters(deleteCommand);

			// ID alone identifies the row to delete.
			deleteCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@ID", "ID", OleDbType.Integer));
        }

        #endregion

        #region Updates

        /// <summary>
        /// Generates Insert/Update/Delete Commands for this
        /// adapter and then updates the database
        /// </summary>
        public override int Update(DataSet dataSetUpdate)
        {
            // Begins with the count from the base update.
            int adapterUpdatesCounter = base.Update(dataSetUpdate);

            // The commands are created as a set on the first call, tested by InsertCommand alone,
            // and stored on AdapterCommands for reuse.
            if (this.AdapterCommands.InsertCommand == null)
            {
                this.DbConnection.Open();

                IDbCommand insertCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
                insertCommand.CommandText = this.InsertCommandName;
                // Lets the first record returned by the procedure overwrite the DataRow's values
                // after the insert.
                insertCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
                AddInsertCommandParameters(insertCommand);
                this.AdapterCommands.InsertCommand = insertCommand;

                IDbCommand updateCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
                updateCommand.CommandText = this.UpdateCommandName;
                updateCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
                AddUpdateCommandParameters(updateCommand);
                this.AdapterCommands.UpdateCommand = updateCommand;

                IDbCommand deleteCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
                deleteCommand.CommandText = this.DeleteCommandName;
                AddDeleteCommandParameters(deleteCommand);
                this.AdapterCommands.DeleteCommand = deleteCommand; 
            }
            else
            {
                // Make sure all commands are assigned a connection and transaction object
                this.DbConnection.Open();
                // On later calls the stored commands get the current connection and transaction
                // from DbConnection before use.
                this.AdapterCommands.InsertCommand.Connection = (IDbConnection)this.DbConnection.Connection;
                this.AdapterCommands.InsertCommand.Transaction = (IDbTransaction)this.DbConnection.Transaction;
                this.AdapterCommands.UpdateCommand.Connection = (IDbConnection)this.DbConnection.Connection;
                this.AdapterCommands.UpdateCommand.Transaction = (IDbTransaction)this.DbConnection.Transaction;
                this.AdapterCommands.DeleteCommand.Connection = (IDbConnection)this.DbConnection.Connection;
                this.AdapterCommands.DeleteCommand.Transaction = (IDbTransaction)this.DbConnection.Transaction;
            }

            try
            {
                // Totals the base count and the adapter's rows written; for example 2 and 2 give
                // 4.
                adapterUpdatesCounter = adapterUpdatesCounter + this.Adapter.Update(dataSetUpdate);
            }
            finally
            {
                // Closes the connection opened above even if the adapter update throws.
                this.DbConnection.Close();
            }

            return adapterUpdatesCounter;
        }

        #endregion

        /// <summary>
        /// Executes the SelectAll Command with no where Clause
        /// </summary>
        public override int Fill(DataSet dataSetFill)
        {
            // Base fill count plus the rows the SelectAll procedure loads.
            int adapterFillCounter = base.Fill(dataSetFill);

            IDbCommand selectAllCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
            selectAllCommand.CommandText = this.SelectAllCommandName;            
            adapterFillCounter = adapterFillCounter + LoadFromCommand(dataSetFill, selectAllCommand);

            return adapterFillCounter;
        }

        /// <summary>
        /// Executes the Select with the passed in Query Object
        /// </summary>
        public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
        {
            if (queryDefinition == null)
            {
                throw new ArgumentNullException("queryDefinition");
            }

            IDbCommand selectQueryCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.Text);
            // A query with an empty TableName is pointed at this table, and that change remains on
            // the caller's object.
            if (queryDefinition.TableName.Length == 0)
            {
                queryDefinition.TableName = "viewschemaStoredProcedures";
            }

            // The query builds its text command, which is then run into dataSetFill.
            queryDefinition.BuildCommand(selectQueryCommand);
            return LoadFromCommand(dataSetFill, selectQueryCommand);
        }

        #region Fills

		/// <summary>
		/// Gets the viewschemaStoredProcedures record. 
		/// </summary>
        public int FillByID(DataSet dataSetFill, int ID)
        {
            IDbCommand selectByIDCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
            selectByIDCommand.CommandText = this.SelectByIDCommandName;   
		
			// ID is passed as a fixed integer value, not bound to a row column, and selects the
			// single matching record.
			selectByIDCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@ID", OleDbType.Integer, ID) );            
            return LoadFromCommand(dataSetFill, selectByIDCommand);
        }

        #endregion
      
    }

}

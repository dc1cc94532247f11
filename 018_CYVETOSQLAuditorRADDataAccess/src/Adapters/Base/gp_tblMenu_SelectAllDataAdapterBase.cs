/*
 * Maps the gp_tblMenu_SelectAll data set table to stored procedures whose names are built from
 * that table name, on top of DataAccessObject. The constructor fixes the procedure names and the
 * "Table" mapping, and the three Add...Parameters overrides say which row column feeds which
 * procedure parameter. Update builds the insert, update and delete commands on its first call and
 * keeps them, rebinding them to the current connection and transaction on later calls. Fill,
 * FillByQuery and FillByMenuID each build a fresh select command and hand it to LoadFromCommand,
 * whose row count they return.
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
    /// Provides access to the tblMenu_SelectAll
    /// table in the database.
    /// </summary>
    public abstract class gp_tblMenu_SelectAllDataAdapterBase : DataAccessObject
    {
        /// <summary>
        /// Chains to the parameterless constructor first, so the procedure names and table mapping
        /// are set before the given connection and its transaction are attached.
        /// </summary>
        protected gp_tblMenu_SelectAllDataAdapterBase(DatabaseConnection dbconnection) : this()
        {
            this.UseConnectionAndTransaction(dbconnection);
        }

        #region enums

        #endregion

        #region Query Names

        #region Default

        #endregion

        #region ByMenuID

        /// <summary>
        /// Concatenates to "gp_gp_tblMenu_SelectAll_SelectByMenuID"; FillByMenuID reads this field
        /// each time it builds its command.
        /// </summary>
        protected string SelectByMenuIDCommandName = "gp_" + "gp_tblMenu_SelectAll" + "_SelectByMenuID";

        #endregion

        #endregion

        /// <summary>
        /// Each name is the prefix, the table name and an operation suffix, e.g.
        /// "gp_gp_tblMenu_SelectAll_Insert"; Update copies these into its commands only when it
        /// first builds them, so later changes do not reach commands already built.
        /// </summary>
        public gp_tblMenu_SelectAllDataAdapterBase() : base()
		{
			this.InsertCommandName = "gp_" + "gp_tblMenu_SelectAll" + "_Insert";
			this.UpdateCommandName = "gp_" + "gp_tblMenu_SelectAll" + "_Update";
			this.DeleteCommandName = "gp_" + "gp_tblMenu_SelectAll" + "_Delete";
			this.SelectAllCommandName = "gp_" + "gp_tblMenu_SelectAll" + "_SelectAll";

			// Maps the adapter's default source table "Table" to the data set table
			// gp_tblMenu_SelectAll, so result sets land in that table and Update takes changed
			// rows from it.
			this.Adapter.TableMappings.Add("Table", "gp_tblMenu_SelectAll");
		}




        #region Object Factory

        /// <summary>
        /// Provides access to create framework objects
        /// </summary>
        protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
        {
            // Supplies the factory behind DataObjectFactory, from which every command and
            // parameter in this class is made.
            return CommonFactory.CreateDataObjectFactory();
        }

        #endregion

        #region Add Paramaters

        /// <summary>
        /// Base parameters come first, then one per column, each reading the row column named
        /// second; text columns declare sizes of 255 or 50, while Description has none.
        /// </summary>
        protected override void AddInsertCommandParameters(IDbCommand insertCommand)
        {
            base.AddInsertCommandParameters(insertCommand);

            insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@MenuID", "MenuID", OleDbType.Integer));
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@MenuName", "MenuName", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Category", "Category", OleDbType.VarWChar, 50));
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@ParentMenuID", "ParentMenuID", OleDbType.Integer));
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Level", "Level", OleDbType.Integer));
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@URL", "URL", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Description", "Description", OleDbType.VarWChar));
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@ImageListIndex", "ImageListIndex", OleDbType.Integer));
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@LastSelected", "LastSelected", OleDbType.Boolean));
        }

        protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
        {
            base.AddUpdateCommandParameters(updateCommand);

			// Reads MenuID as it was when the row was loaded, so the procedure can still find the
			// row after MenuID itself was edited; it sits next to @MenuID, which is created
			// without a row version.
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@MenuIDOriginal", "MenuID", OleDbType.Integer, DataRowVersion.Original));
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@MenuID", "MenuID", OleDbType.Integer));
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@MenuName", "MenuName", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Category", "Category", OleDbType.VarWChar, 50));
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@ParentMenuID", "ParentMenuID", OleDbType.Integer));
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Level", "Level", OleDbType.Integer));
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@URL", "URL", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Description", "Description", OleDbType.VarWChar));
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@ImageListIndex", "ImageListIndex", OleDbType.Integer));
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@LastSelected", "LastSelected", OleDbType.Boolean));
        }

        protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
        {
            base.AddDeleteCommandParameters(deleteCommand);

			// Only the key is sent, so the delete procedure identifies the row by MenuID alone.
			deleteCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@MenuID", "MenuID", OleDbType.Integer));
        }

        #endregion

        #region Updates

        /// <summary>
        /// Generates Insert/Update/Delete Commands for this
        /// adapter and then updates the database
        /// </summary>
        public override int Update(DataSet dataSetUpdate)
        {
            // Starts from the count the base update reports; the rows this adapter writes are
            // added below.
            int adapterUpdatesCounter = base.Update(dataSetUpdate);

            // Only InsertCommand is tested, so all three commands are built together on the first
            // call and reused from AdapterCommands afterwards.
            if (this.AdapterCommands.InsertCommand == null)
            {
                // Opened here and closed in the finally below, around the adapter's update.
                this.DbConnection.Open();

                IDbCommand insertCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
                insertCommand.CommandText = this.InsertCommandName;
                // Copies the first row the procedure returns back into the DataRow, so values the
                // procedure returns replace those held in the data set.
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
                // Kept commands may still point at an earlier connection or transaction, so each
                // is rebound to the current ones before the adapter runs them.
                this.AdapterCommands.InsertCommand.Connection = (IDbConnection)this.DbConnection.Connection;
                this.AdapterCommands.InsertCommand.Transaction = (IDbTransaction)this.DbConnection.Transaction;
                this.AdapterCommands.UpdateCommand.Connection = (IDbConnection)this.DbConnection.Connection;
                this.AdapterCommands.UpdateCommand.Transaction = (IDbTransaction)this.DbConnection.Transaction;
                this.AdapterCommands.DeleteCommand.Connection = (IDbConnection)this.DbConnection.Connection;
                this.AdapterCommands.DeleteCommand.Transaction = (IDbTransaction)this.DbConnection.Transaction;
            }

            try
            {
                // Adds the rows the adapter inserted, updated or deleted; for example 0 from the
                // base and 3 here returns 3.
                adapterUpdatesCounter = adapterUpdatesCounter + this.Adapter.Update(dataSetUpdate);
            }
            finally
            {
                // Runs even when the adapter throws, so the connection opened above is closed
                // either way.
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
            // The result is the base fill count plus the rows loaded by the SelectAll procedure.
            int adapterFillCounter = base.Fill(dataSetFill);

            // Unlike Update, a new command is built on each call, so nothing is kept between
            // fills.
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
            // An empty TableName on the caller's query is set to this adapter's table, and that
            // change stays on the caller's object.
            if (queryDefinition.TableName.Length == 0)
            {
                queryDefinition.TableName = "gp_tblMenu_SelectAll";
            }

            // The query writes its text command into selectQueryCommand, which LoadFromCommand
            // then runs into dataSetFill.
            queryDefinition.BuildCommand(selectQueryCommand);
            return LoadFromCommand(dataSetFill, selectQueryCommand);
        }

        #region Fills

		/// <summary>
		/// Gets the tblMenu_SelectAll record. 
		/// </summary>
        public int FillByMenuID(DataSet dataSetFill, int MenuID)
        {
            IDbCommand selectByMenuIDCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
            selectByMenuIDCommand.CommandText = this.SelectByMenuIDCommandName;   
		
			// The key is passed as a fixed value rather than a row column, since a select has no
			// DataRow to read from.
			selectByMenuIDCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@MenuID", OleDbType.Integer, MenuID) );            
            return LoadFromCommand(dataSetFill, selectByMenuIDCommand);
        }

        #endregion
      
    }

}

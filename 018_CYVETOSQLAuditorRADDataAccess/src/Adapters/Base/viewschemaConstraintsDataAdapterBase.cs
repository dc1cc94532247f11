/*
 * Binds the viewschemaConstraints data set table to stored procedures named from it, keyed by the
 * three columns TableName, TableOwner and ConstraintName. The constructor sets the procedure names
 * and the "Table" mapping; the Add...Parameters overrides match row columns to procedure
 * parameters, with original and current values of all three key columns on update. Update creates
 * its insert, update and delete commands once, reuses them later with the current connection and
 * transaction, and closes the connection when the adapter is done. The fill methods each build a
 * new select command, by procedure or by query object, and return what LoadFromCommand loads.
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
    /// Provides access to the viewschemaConstraints
    /// table in the database.
    /// </summary>
    public abstract class viewschemaConstraintsDataAdapterBase : DataAccessObject
    {
        /// <summary>
        /// Runs the parameterless constructor first so names and mapping exist before the
        /// connection and transaction are attached.
        /// </summary>
        protected viewschemaConstraintsDataAdapterBase(DatabaseConnection dbconnection) : this()
        {
            this.UseConnectionAndTransaction(dbconnection);
        }

        #region enums

        #endregion

        #region Query Names

        #region Default

        #endregion

        #region ByTableNameAndTableOwnerAndConstraintName

        /// <summary>
        /// Evaluates to "gp_viewschemaConstraints_SelectByTableNameAndTableOwnerAndConstraintName",
        /// the procedure run by the three-key fill below.
        /// </summary>
        protected string SelectByTableNameAndTableOwnerAndConstraintNameCommandName = "gp_" + "viewschemaConstraints" + "_SelectByTableNameAndTableOwnerAndConstraintName";

        #endregion

        #endregion

        /// <summary>
        /// Procedure names follow prefix + table + suffix, e.g. "gp_viewschemaConstraints_Update";
        /// Update copies them into commands only on the call that first builds those commands.
        /// </summary>
        public viewschemaConstraintsDataAdapterBase() : base()
		{
			this.InsertCommandName = "gp_" + "viewschemaConstraints" + "_Insert";
			this.UpdateCommandName = "gp_" + "viewschemaConstraints" + "_Update";
			this.DeleteCommandName = "gp_" + "viewschemaConstraints" + "_Delete";
			this.SelectAllCommandName = "gp_" + "viewschemaConstraints" + "_SelectAll";

			// Sends the adapter's first result set, named "Table" by default, into the
			// viewschemaConstraints table of the data set, and lets Update find that table's
			// changes.
			this.Adapter.TableMappings.Add("Table", "viewschemaConstraints");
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
        /// After the base parameters, one parameter per column is bound to the row column of the
        /// same name; the three key columns and Text are wide strings, with 255 declared for the
        /// keys and no size for Text.
        /// </summary>
        protected override void AddInsertCommandParameters(IDbCommand insertCommand)
        {
            base.AddInsertCommandParameters(insertCommand);

            insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@TableName", "TableName", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@TableOwner", "TableOwner", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@ConstraintName", "ConstraintName", OleDbType.VarWChar, 255));
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Text", "Text", OleDbType.VarWChar));
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Checked", "Checked", OleDbType.Boolean));
			insertCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Exclude", "Exclude", OleDbType.Boolean));
        }

        protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
        {
            base.AddUpdateCommandParameters(updateCommand);

			// Every key column is sent twice, original then current: a row loaded with TableName
			// "A" and edited to "B" sends "A" in @TableNameOriginal and "B" in @TableName, so the
			// procedure can match the stored row while changing its key.
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@TableNameOriginal", "TableName", OleDbType.VarWChar, 255, DataRowVersion.Original));
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@TableName", "TableName", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@TableOwnerOriginal", "TableOwner", OleDbType.VarWChar, 255, DataRowVersion.Original));
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@TableOwner", "TableOwner", OleDbType.VarWChar, 255));
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@ConstraintNameOriginal", "ConstraintName", OleDbType.VarWChar, 255, DataRowVersion.Original));
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@ConstraintName", "ConstraintName", OleDbType.VarWChar, 255));
			// Non-key columns are sent once, with no row version given.
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Text", "Text", OleDbType.VarWChar));
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Checked", "Checked", OleDbType.Boolean));
			updateCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@Exclude", "Exclude", OleDbType.Boolean));
        }

        protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
        {
            base.AddDeleteCommandParameters(deleteCommand);

			// The three key columns together identify the row to delete; no other column is sent.
			deleteCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@TableName", "TableName", OleDbType.VarWChar, 255));
			deleteCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@TableOwner", "TableOwner", OleDbType.VarWChar, 255));
			deleteCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@ConstraintName", "ConstraintName", OleDbType.VarWChar, 255));
        }

        #endregion

        #region Updates

        /// <summary>
        /// Generates Insert/Update/Delete Commands for this
        /// adapter and then updates the database
        /// </summary>
        public override int Update(DataSet dataSetUpdate)
        {
            // The base update's count is the starting total.
            int adapterUpdatesCounter = base.Update(dataSetUpdate);

            // The insert command stands for all three: when it is null none have been built, so
            // this branch creates and stores the insert, update and delete commands together.
            if (this.AdapterCommands.InsertCommand == null)
            {
                // The connection stays open from here until the finally block after the adapter
                // update.
                this.DbConnection.Open();

                IDbCommand insertCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
                insertCommand.CommandText = this.InsertCommandName;
                // The first record the procedure returns is written back into the DataRow, so the
                // data set reflects what the database returned for that row.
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
                // Reused commands are pointed at the connection and transaction DbConnection holds
                // now, since those may differ from when the commands were built.
                this.AdapterCommands.InsertCommand.Connection = (IDbConnection)this.DbConnection.Connection;
                this.AdapterCommands.InsertCommand.Transaction = (IDbTransaction)this.DbConnection.Transaction;
                this.AdapterCommands.UpdateCommand.Connection = (IDbConnection)this.DbConnection.Connection;
                this.AdapterCommands.UpdateCommand.Transaction = (IDbTransaction)this.DbConnection.Transaction;
                this.AdapterCommands.DeleteCommand.Connection = (IDbConnection)this.DbConnection.Connection;
                this.AdapterCommands.DeleteCommand.Transaction = (IDbTransaction)this.DbConnection.Transaction;
            }

            try
            {
                // The adapter's count of written rows is added to the base count; for example 1
                // plus 4 returns 5.
                adapterUpdatesCounter = adapterUpdatesCounter + this.Adapter.Update(dataSetUpdate);
            }
            finally
            {
                // In a finally block so the connection closes whether or not the adapter update
                // throws.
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
            // Adds the rows loaded by the SelectAll procedure to whatever the base fill reports.
            int adapterFillCounter = base.Fill(dataSetFill);

            // A fresh command is made for each fill; none is cached on the adapter.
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
            // A null query fails at once, before any command is created.
            if (queryDefinition == null)
            {
                throw new ArgumentNullException("queryDefinition");
            }

            IDbCommand selectQueryCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.Text);
            // Defaults the caller's query to this table when it names none; the assignment remains
            // on the caller's object afterwards.
            if (queryDefinition.TableName.Length == 0)
            {
                queryDefinition.TableName = "viewschemaConstraints";
            }

            // BuildCommand fills the text command from the query, and LoadFromCommand runs it into
            // the data set.
            queryDefinition.BuildCommand(selectQueryCommand);
            return LoadFromCommand(dataSetFill, selectQueryCommand);
        }

        #region Fills

		/// <summary>
		/// Gets the viewschemaConstraints record. 
		/// </summary>
        public int FillByTableNameAndTableOwnerAndConstraintName(DataSet dataSetFill, string TableName, string TableOwner, string ConstraintName)
        {
            IDbCommand selectByTableNameAndTableOwnerAndConstraintNameCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
            selectByTableNameAndTableOwnerAndConstraintNameCommand.CommandText = this.SelectByTableNameAndTableOwnerAndConstraintNameCommandName;   
		
			// The three arguments are fixed values, each declared as a 255-character wide string,
			// and must together match the key of the wanted row.
			selectByTableNameAndTableOwnerAndConstraintNameCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@TableName", OleDbType.VarWChar, 255, TableName) );
			selectByTableNameAndTableOwnerAndConstraintNameCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@TableOwner", OleDbType.VarWChar, 255, TableOwner) );
			selectByTableNameAndTableOwnerAndConstraintNameCommand.Parameters.Add( DataObjectFactory.CreateCommandParameter("@ConstraintName", OleDbType.VarWChar, 255, ConstraintName) );            
            return LoadFromCommand(dataSetFill, selectByTableNameAndTableOwnerAndConstraintNameCommand);
        }

        #endregion
      
    }

}

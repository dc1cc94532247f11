using System;
using System.Data;
using System.Data.OleDb;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
    public abstract class schemaConstraintsDataAdapterBase : DataAccessObject
    {
        protected schemaConstraintsDataAdapterBase(DatabaseConnection dbconnection) : this()
        {
            this.UseConnectionAndTransaction(dbconnection);
        }

        protected string SelectByTableNameAndTableOwnerAndConstraintNameCommandName = "gp_schemaConstraints_SelectByTableNameAndTableOwnerAndConstraintName";

        public schemaConstraintsDataAdapterBase() {
            this.InsertCommandName = "gp_schemaConstraints_Insert";
            this.UpdateCommandName = "gp_schemaConstraints_Update";
            this.DeleteCommandName = "gp_schemaConstraints_Delete";
            this.SelectAllCommandName = "gp_schemaConstraints_SelectAll";
            this.Adapter.TableMappings.Add("Table", "schemaConstraints");
        }
        protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
        {
            return CYVETO.SQLAuditor.RAD.Common.CommonFactory.CreateDataObjectFactory();
        }
        protected override void AddInsertCommandParameters(IDbCommand insertCommand)
        {
            base.AddInsertCommandParameters(insertCommand);
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TableName", "TableName", OleDbType.VarWChar, 255));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TableOwner", "TableOwner", OleDbType.VarWChar, 255));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ConstraintName", "ConstraintName", OleDbType.VarWChar, 255));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Text", "Text", OleDbType.VarWChar, 255));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Checked", "Checked", OleDbType.Boolean));
            insertCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Exclude", "Exclude", OleDbType.Boolean));
        }
        protected override void AddUpdateCommandParameters(IDbCommand updateCommand)
        {
            base.AddUpdateCommandParameters(updateCommand);
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TableNameOriginal", "TableName", OleDbType.VarWChar, 255, DataRowVersion.Original));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TableName", "TableName", OleDbType.VarWChar, 255));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TableOwnerOriginal", "TableOwner", OleDbType.VarWChar, 255, DataRowVersion.Original));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TableOwner", "TableOwner", OleDbType.VarWChar, 255));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ConstraintNameOriginal", "ConstraintName", OleDbType.VarWChar, 255, DataRowVersion.Original));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ConstraintName", "ConstraintName", OleDbType.VarWChar, 255));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Text", "Text", OleDbType.VarWChar, 255));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Checked", "Checked", OleDbType.Boolean));
            updateCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@Exclude", "Exclude", OleDbType.Boolean));
        }
        protected override void AddDeleteCommandParameters(IDbCommand deleteCommand)
        {
            base.AddDeleteCommandParameters(deleteCommand);
            deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TableName", "TableName", OleDbType.VarWChar, 255));
            deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@TableOwner", "TableOwner", OleDbType.VarWChar, 255));
            deleteCommand.Parameters.Add(DataObjectFactory.CreateCommandParameter("@ConstraintName", "ConstraintName", OleDbType.VarWChar, 255));
        }
        public override int Update(DataSet dataSetUpdate)
        {
            int returnValue = base.Update(dataSetUpdate);
            if (this.AdapterCommands.InsertCommand == null) {
                this.DbConnection.Open();

                IDbCommand insertCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
                insertCommand.CommandText = this.InsertCommandName;
                insertCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord;
                this.AddInsertCommandParameters(insertCommand);
                this.AdapterCommands.InsertCommand = insertCommand;

                IDbCommand updateCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
                updateCommand.CommandText = this.UpdateCommandName;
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
                this.DbConnection.Open();
                this.AdapterCommands.InsertCommand.Connection = this.DbConnection.Connection;
                this.AdapterCommands.InsertCommand.Transaction = this.DbConnection.Transaction;
                this.AdapterCommands.UpdateCommand.Connection = this.DbConnection.Connection;
                this.AdapterCommands.UpdateCommand.Transaction = this.DbConnection.Transaction;
                this.AdapterCommands.DeleteCommand.Connection = this.DbConnection.Connection;
                this.AdapterCommands.DeleteCommand.Transaction = this.DbConnection.Transaction;
            }
            try {
                return returnValue + this.Adapter.Update(dataSetUpdate);
            }
            finally {
                this.DbConnection.Close();
            }
        }
        public override int Fill(DataSet dataSetFill)
        {
            int returnValue = base.Fill(dataSetFill);
            IDbCommand selectAllCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
            selectAllCommand.CommandText = this.SelectAllCommandName;
            return returnValue + this.LoadFromCommand(dataSetFill, selectAllCommand);
        }
        public override int FillByQuery(DataSet dataSetFill, Query queryDefinition)
        {
            if (queryDefinition == null)
                throw new ArgumentNullException("queryDefinition");
            IDbCommand getDataCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.Text);
            if (queryDefinition.TableName.Length == 0)
                queryDefinition.TableName = "viewschemaConstraints";
            queryDefinition.BuildCommand(getDataCommand);
            return this.LoadFromCommand(dataSetFill, getDataCommand);
        }
        public int FillByTableNameAndTableOwnerAndConstraintName(DataSet dataSetFill, string TableName, string TableOwner, string ConstraintName)
        {
            IDbCommand selectCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
            selectCommand.CommandText = this.SelectByTableNameAndTableOwnerAndConstraintNameCommandName;
            selectCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@TableName", OleDbType.VarWChar, 255, TableName));
            selectCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@TableOwner", OleDbType.VarWChar, 255, TableOwner));
            selectCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@ConstraintName", OleDbType.VarWChar, 255, ConstraintName));
            return this.LoadFromCommand(dataSetFill, selectCommand);
        }
    }
}

/*
 * Loads rows from a stored procedure into the dataset table schemaConstraints, filtered by table
 * name, table owner and constraint name. The constructors add the mapping and then, optionally,
 * bind a connection. The fill method builds a new stored-procedure command on each call and passes
 * it to LoadFromCommand.
 */
using System.Data;
using System.Data.OleDb;
using RAD.AppFramework.Data;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
    public abstract class schemaConstraintsDataAdapterBase : DataAccessObject
    {
        protected schemaConstraintsDataAdapterBase(DatabaseConnection dbconnection) : this()
        {
            this.UseConnectionAndTransaction(dbconnection);
        }

        /// <summary>
        /// As a protected field rather than a constant, a derived adapter can reassign this before
        /// the fill method reads it.
        /// </summary>
        protected string SelectByTableNameAndTableOwnerAndConstraintNameCommandName = "gp_schemaConstraints_SelectByTableNameAndTableOwnerAndConstraintName";

        public schemaConstraintsDataAdapterBase() {
            this.Adapter.TableMappings.Add("Table", "schemaConstraints");
        }
        protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
        {
            return CYVETO.SQLAuditor.RAD.Common.CommonFactory.CreateDataObjectFactory();
        }
        public int FillByTableNameAndTableOwnerAndConstraintName(DataSet dataSetFill, string TableName, string TableOwner, string ConstraintName)
        {
            IDbCommand selectCommand = this.DataObjectFactory.CreateCommand(this.DbConnection, CommandType.StoredProcedure);
            selectCommand.CommandText = this.SelectByTableNameAndTableOwnerAndConstraintNameCommandName;
            // Each filter is sent as a wide-character parameter of size 255, and the names must
            // match those the stored procedure declares.
            selectCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@TableName", OleDbType.VarWChar, 255, TableName));
            selectCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@TableOwner", OleDbType.VarWChar, 255, TableOwner));
            selectCommand.Parameters.Add(this.DataObjectFactory.CreateCommandParameter("@ConstraintName", OleDbType.VarWChar, 255, ConstraintName));
            // The returned count is whatever LoadFromCommand reports for this command.
            return this.LoadFromCommand(dataSetFill, selectCommand);
        }
    }
}

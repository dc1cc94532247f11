/*
 * Maps the default result table "Table" to the dataset table
 * qrySchemaVersion_CountOfDeletedObjects; no commands are defined here, and the common factory
 * supplies any that the base class creates.
 */
using RAD.AppFramework.Data;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
    public abstract class qrySchemaVersion_CountOfDeletedObjectsDataAdapterBase : DataAccessObject
    {
        protected qrySchemaVersion_CountOfDeletedObjectsDataAdapterBase(DatabaseConnection dbconnection) : this()
        {
            this.UseConnectionAndTransaction(dbconnection);
        }

        public qrySchemaVersion_CountOfDeletedObjectsDataAdapterBase() {
            // Runs before the connection-taking constructor's body, so every instance gets this
            // mapping whichever constructor is used.
            this.Adapter.TableMappings.Add("Table", "qrySchemaVersion_CountOfDeletedObjects");
        }
        protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
        {
            return CYVETO.SQLAuditor.RAD.Common.CommonFactory.CreateDataObjectFactory();
        }
    }
}

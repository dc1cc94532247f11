/*
 * Maps the framework's default result table "Table" to a dataset table named
 * qrySchemaRelationList; all commands and parameters come from the common factory.
 */
using RAD.AppFramework.Data;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
    public abstract class qrySchemaRelationListDataAdapterBase : DataAccessObject
    {
        /// <summary>
        /// The parameterless constructor runs first, so the table mapping exists before the
        /// caller's connection and transaction are bound.
        /// </summary>
        protected qrySchemaRelationListDataAdapterBase(DatabaseConnection dbconnection) : this()
        {
            this.UseConnectionAndTransaction(dbconnection);
        }

        public qrySchemaRelationListDataAdapterBase() {
            this.Adapter.TableMappings.Add("Table", "qrySchemaRelationList");
        }
        protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
        {
            return CYVETO.SQLAuditor.RAD.Common.CommonFactory.CreateDataObjectFactory();
        }
    }
}

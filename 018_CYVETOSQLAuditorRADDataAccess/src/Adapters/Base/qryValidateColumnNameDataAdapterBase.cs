/*
 * Maps the default result table "Table" to the dataset table qryValidateColumnName, with the
 * common factory supplying command and parameter objects to the base class.
 */
using RAD.AppFramework.Data;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
    public abstract class qryValidateColumnNameDataAdapterBase : DataAccessObject
    {
        /// <summary>
        /// Chains to the parameterless constructor first, so the mapping is added before the given
        /// connection and transaction are used.
        /// </summary>
        protected qryValidateColumnNameDataAdapterBase(DatabaseConnection dbconnection) : this()
        {
            this.UseConnectionAndTransaction(dbconnection);
        }

        public qryValidateColumnNameDataAdapterBase() {
            this.Adapter.TableMappings.Add("Table", "qryValidateColumnName");
        }
        protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
        {
            return CYVETO.SQLAuditor.RAD.Common.CommonFactory.CreateDataObjectFactory();
        }
    }
}

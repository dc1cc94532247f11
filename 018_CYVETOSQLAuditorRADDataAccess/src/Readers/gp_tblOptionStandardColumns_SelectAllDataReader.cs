/*
 * A concrete option-standard-columns reader with an empty constructor; all columns, null checks
 * and Select methods come from its base.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
    using CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base;

    public class gp_tblOptionStandardColumns_SelectAllDataReader : gp_tblOptionStandardColumns_SelectAllDataReaderBase
    {
        // Methods
        public gp_tblOptionStandardColumns_SelectAllDataReader()
        {
        }
    }
}

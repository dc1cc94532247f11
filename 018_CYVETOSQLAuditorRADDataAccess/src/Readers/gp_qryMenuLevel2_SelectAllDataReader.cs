/*
 * A concrete reader for gp_qryMenuLevel2_SelectAll rows that adds nothing to its base; its
 * constructor is empty.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
    using CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base;

    public class gp_qryMenuLevel2_SelectAllDataReader : gp_qryMenuLevel2_SelectAllDataReaderBase
    {
        // Methods
        public gp_qryMenuLevel2_SelectAllDataReader()
        {
        }
    }
}

/*
 * A concrete rule-category reader that inherits every Select method and property from its base
 * unchanged.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
    using CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base;

    public class gp_tblRuleCategory_SelectAllDataReader : gp_tblRuleCategory_SelectAllDataReaderBase
    {
        // Methods
        public gp_tblRuleCategory_SelectAllDataReader()
        {
        }
    }
}

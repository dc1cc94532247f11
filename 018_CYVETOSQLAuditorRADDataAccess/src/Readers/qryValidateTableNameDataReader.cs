/*
 * A concrete table-name validation reader that inherits Name, Summary and both Select methods from
 * its base.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
    using CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base;

    public class qryValidateTableNameDataReader : qryValidateTableNameDataReaderBase
    {
        // Methods
        public qryValidateTableNameDataReader()
        {
        }
    }
}

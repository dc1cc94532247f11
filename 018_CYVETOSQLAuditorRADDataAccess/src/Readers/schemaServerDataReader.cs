/*
 * A concrete server-schema reader that inherits its sixteen columns and three Select methods
 * unchanged.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
    using CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base;

    public class schemaServerDataReader : schemaServerDataReaderBase
    {
        // Methods
        public schemaServerDataReader()
        {
        }
    }
}

/*
 * Concrete reader that adds nothing; all columns, selects and null checks come from its base
 * class.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
	using CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base;

	public class gp_schemaColumns_SelectAllDataReader : gp_schemaColumns_SelectAllDataReaderBase
	{
		public gp_schemaColumns_SelectAllDataReader() : 
				base()
		{
		}
	}
}

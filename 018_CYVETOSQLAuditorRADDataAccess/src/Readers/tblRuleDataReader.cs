/*
 * Public rule reader, with every member taken unchanged from its base class.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers 
{
	public class tblRuleDataReader : CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base.tblRuleDataReaderBase
	{
		public tblRuleDataReader()
		{
		}
	}
}

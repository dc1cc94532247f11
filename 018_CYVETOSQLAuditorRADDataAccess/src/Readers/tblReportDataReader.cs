/*
 * Public report reader, with every member taken unchanged from its base class.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers 
{
	public class tblReportDataReader : CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base.tblReportDataReaderBase
	{
		public tblReportDataReader()
		{
		}
	}
}

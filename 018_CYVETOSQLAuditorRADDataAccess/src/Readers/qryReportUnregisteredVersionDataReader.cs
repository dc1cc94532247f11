/*
 * Adds no members to qryReportUnregisteredVersionDataReaderBase, and its constructor body is
 * empty.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
	using global::RAD.AppFramework.Data;
	using CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base;
		
	public class qryReportUnregisteredVersionDataReader : qryReportUnregisteredVersionDataReaderBase
	{
		public qryReportUnregisteredVersionDataReader()
		{
		}
	}
}

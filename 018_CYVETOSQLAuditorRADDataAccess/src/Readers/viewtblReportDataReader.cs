using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.DataAccess;
using CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
	/// <summary>
	/// viewtblReportDataReader class. A StronglyTypedDataReader for the viewtblReport desktop table.
	/// </summary>
	public class viewtblReportDataReader : viewtblReportDataReaderBase
	{
		/// <summary>
		/// Constructs a viewtblReportDataReader instance.
		/// </summary>
		public viewtblReportDataReader() : base()
		{
		}
	}
}

using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.DataAccess;
using CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
	/// <summary>
	/// viewtblMenuDataReader class. A StronglyTypedDataReader for the viewtblMenu desktop table.
	/// </summary>
	public class viewtblMenuDataReader : viewtblMenuDataReaderBase
	{
		/// <summary>
		/// Constructs a viewtblMenuDataReader instance.
		/// </summary>
		public viewtblMenuDataReader() : base()
		{
		}
	}
}

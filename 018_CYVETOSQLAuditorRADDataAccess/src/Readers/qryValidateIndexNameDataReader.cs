using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.DataAccess;
using CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
	/// <summary>
	/// qryValidateIndexNameDataReader class. A StronglyTypedDataReader for the qryValidateIndexName desktop table.
	/// </summary>
	public class qryValidateIndexNameDataReader : qryValidateIndexNameDataReaderBase
	{
		/// <summary>
		/// Constructs a qryValidateIndexNameDataReader instance.
		/// </summary>
		public qryValidateIndexNameDataReader() : base()
		{
		}
	}
}

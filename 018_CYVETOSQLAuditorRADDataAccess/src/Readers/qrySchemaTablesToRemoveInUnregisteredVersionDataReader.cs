using System.Data.OleDb;
using CYVETO.SQLAuditor.RAD.Common;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
	/// <summary>
	/// Concrete reader class. All column access and select methods come from
	/// qrySchemaTablesToRemoveInUnregisteredVersionDataReaderBase.
	/// </summary>
	public class qrySchemaTablesToRemoveInUnregisteredVersionDataReader : CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base.qrySchemaTablesToRemoveInUnregisteredVersionDataReaderBase
	{
		/// <summary>
		/// Initializes a new instance of the <see cref="qrySchemaTablesToRemoveInUnregisteredVersionDataReader"/> class.
		/// </summary>
		public qrySchemaTablesToRemoveInUnregisteredVersionDataReader()
		{
		}
	}
}

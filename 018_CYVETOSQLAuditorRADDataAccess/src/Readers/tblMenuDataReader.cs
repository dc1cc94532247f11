using System.Data.OleDb;
using CYVETO.SQLAuditor.RAD.Common;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
	/// <summary>
	/// Concrete reader class. All column access and select methods come from tblMenuDataReaderBase.
	/// </summary>
	public class tblMenuDataReader : CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base.tblMenuDataReaderBase
	{
		/// <summary>
		/// Initializes a new instance of the <see cref="tblMenuDataReader"/> class.
		/// </summary>
		public tblMenuDataReader()
		{
		}
	}
}

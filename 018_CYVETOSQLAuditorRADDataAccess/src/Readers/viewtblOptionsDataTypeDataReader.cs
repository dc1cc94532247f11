using System.Data.OleDb;
using CYVETO.SQLAuditor.RAD.Common;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
	/// <summary>
	/// Concrete reader class. All column access and select methods come from
	/// viewtblOptionsDataTypeDataReaderBase.
	/// </summary>
	public class viewtblOptionsDataTypeDataReader : CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base.viewtblOptionsDataTypeDataReaderBase
	{
		/// <summary>
		/// Initializes a new instance of the <see cref="viewtblOptionsDataTypeDataReader"/> class.
		/// </summary>
		public viewtblOptionsDataTypeDataReader()
		{
		}
	}
}

using System.Data.OleDb;
using CYVETO.SQLAuditor.RAD.Common;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
	/// <summary>
	/// Concrete reader class. All column access and select methods come from
	/// viewschemaUserDefinedFunctionsDataReaderBase.
	/// </summary>
	public class viewschemaUserDefinedFunctionsDataReader : CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base.viewschemaUserDefinedFunctionsDataReaderBase
	{
		/// <summary>
		/// Initializes a new instance of the <see cref="viewschemaUserDefinedFunctionsDataReader"/> class.
		/// </summary>
		public viewschemaUserDefinedFunctionsDataReader()
		{
		}
	}
}

using System.Data.OleDb;
using CYVETO.SQLAuditor.RAD.Common;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
	/// <summary>
	/// Concrete reader class. All column access and select methods come from
	/// schemaStoredProceduresParametersDataReaderBase.
	/// </summary>
	public class schemaStoredProceduresParametersDataReader : CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base.schemaStoredProceduresParametersDataReaderBase
	{
		/// <summary>
		/// Initializes a new instance of the <see cref="schemaStoredProceduresParametersDataReader"/> class.
		/// </summary>
		public schemaStoredProceduresParametersDataReader()
		{
		}
	}
}

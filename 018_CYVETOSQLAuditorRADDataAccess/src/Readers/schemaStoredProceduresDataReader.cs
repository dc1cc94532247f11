using System.Data.OleDb;
using CYVETO.SQLAuditor.RAD.Common;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
	/// <summary>
	/// Concrete reader class. All members come from schemaStoredProceduresDataReaderBase.
	/// </summary>
	public class schemaStoredProceduresDataReader : CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base.schemaStoredProceduresDataReaderBase
	{
		/// <summary>
		/// Initializes a new instance of the <see cref="schemaStoredProceduresDataReader"/> class.
		/// </summary>
		public schemaStoredProceduresDataReader()
		{
		}
	}
}

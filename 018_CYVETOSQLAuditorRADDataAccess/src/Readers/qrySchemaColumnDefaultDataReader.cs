using System.Data.OleDb;
using CYVETO.SQLAuditor.RAD.Common;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
	/// <summary>
	/// Concrete reader class. All column access and select methods come from
	/// qrySchemaColumnDefaultDataReaderBase.
	/// </summary>
	public class qrySchemaColumnDefaultDataReader : CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base.qrySchemaColumnDefaultDataReaderBase
	{
		/// <summary>
		/// Initializes a new instance of the <see cref="qrySchemaColumnDefaultDataReader"/> class.
		/// </summary>
		public qrySchemaColumnDefaultDataReader()
		{
		}
	}
}

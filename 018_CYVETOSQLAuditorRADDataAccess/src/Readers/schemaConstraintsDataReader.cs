using System.Data.OleDb;
using CYVETO.SQLAuditor.RAD.Common;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
	public class schemaConstraintsDataReader : CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base.schemaConstraintsDataReaderBase
	{
		/// <summary>
		/// Initializes a new instance of the <see cref="schemaConstraintsDataReader"/> class.
		/// </summary>
		public schemaConstraintsDataReader()
		{
		}
	}
}

/*
 * Concrete reader with an empty constructor; all columns, queries and null checks come unchanged
 * from qrySchemaIndexColumnListDataReaderBase.
 */
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
	public class qrySchemaIndexColumnListDataReader : qrySchemaIndexColumnListDataReaderBase
	{
		// Constructors.
		public qrySchemaIndexColumnListDataReader()
		{
		}
	}
}

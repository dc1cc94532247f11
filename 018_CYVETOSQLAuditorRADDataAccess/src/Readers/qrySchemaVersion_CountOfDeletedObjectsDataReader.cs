/*
 * Adds nothing to the deleted-objects count reader; constructing it runs the base constructor,
 * which creates the connection from the common factory.
 */
using RAD.AppFramework.QueryObjects;

using CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
	public class qrySchemaVersion_CountOfDeletedObjectsDataReader : qrySchemaVersion_CountOfDeletedObjectsDataReaderBase
	{
		#region Constructor
		public qrySchemaVersion_CountOfDeletedObjectsDataReader() 
		{
		}
		#endregion
	}
}

/*
 * Declares no members beyond an empty constructor, so every column property and select method it
 * offers is inherited from its base reader, whose constructor still runs.
 */
using System.Data.SqlTypes;
using RAD.AppFramework;
using RAD.AppFramework.QueryObjects;
using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base;
namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
	public class qrySchemaVersion_CountOfAddedModifiedObjectsDataReader : qrySchemaVersion_CountOfAddedModifiedObjectsDataReaderBase
	{
		#region Default ( Empty ) Class Constructor
		public qrySchemaVersion_CountOfAddedModifiedObjectsDataReader()
		{
		}
		#endregion // End of Default ( Empty ) Class Constructor
	}
}

/*
 * Has only an empty constructor, so all columns and select methods come from
 * qryValidateTriggerNameDataReaderBase, which still runs its constructor.
 */
using System.Data.SqlTypes;
using RAD.AppFramework;
using RAD.AppFramework.QueryObjects;
using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base;
namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
	public class qryValidateTriggerNameDataReader : qryValidateTriggerNameDataReaderBase
	{
		#region Default ( Empty ) Class Constructor
		public qryValidateTriggerNameDataReader()
		{
		}
		#endregion // End of Default ( Empty ) Class Constructor
	}
}

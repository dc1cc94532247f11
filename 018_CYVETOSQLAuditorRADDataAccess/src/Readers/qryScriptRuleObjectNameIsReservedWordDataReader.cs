/*
 * Adds nothing but an empty constructor; all reading and selecting behaviour is inherited from
 * qryScriptRuleObjectNameIsReservedWordDataReaderBase, whose constructor runs first.
 */
using System.Data.SqlTypes;
using RAD.AppFramework;
using RAD.AppFramework.QueryObjects;
using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base;
namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
	public class qryScriptRuleObjectNameIsReservedWordDataReader : qryScriptRuleObjectNameIsReservedWordDataReaderBase
	{
		#region Default ( Empty ) Class Constructor
		public qryScriptRuleObjectNameIsReservedWordDataReader()
		{
		}
		#endregion // End of Default ( Empty ) Class Constructor
	}
}

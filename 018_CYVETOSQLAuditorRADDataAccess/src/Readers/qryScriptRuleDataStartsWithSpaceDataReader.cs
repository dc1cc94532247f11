using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.DataAccess;
using CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
	/// <summary>
	/// qryScriptRuleDataStartsWithSpaceDataReader class. A StronglyTypedDataReader for the qryScriptRuleDataStartsWithSpace desktop table.
	/// </summary>
	public class qryScriptRuleDataStartsWithSpaceDataReader : qryScriptRuleDataStartsWithSpaceDataReaderBase
	{
		/// <summary>
		/// Constructs a qryScriptRuleDataStartsWithSpaceDataReader instance.
		/// </summary>
		public qryScriptRuleDataStartsWithSpaceDataReader() : base()
		{
		}
	}
}

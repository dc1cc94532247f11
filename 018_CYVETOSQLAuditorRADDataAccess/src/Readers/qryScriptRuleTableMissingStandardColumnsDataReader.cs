/*
 * Concrete reader for qryScriptRuleTableMissingStandardColumns that adds no members to its base
 * class.
 */
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using System.Data.OleDb;

using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
	///<summary>
	///DataReader class for qryScriptRuleTableMissingStandardColumns
	///</summary>
	public class qryScriptRuleTableMissingStandardColumnsDataReader : qryScriptRuleTableMissingStandardColumnsDataReaderBase
	{
		/// <summary>
		/// Empty body; the base parameterless constructor runs implicitly and does any construction
		/// work.
		/// </summary>
		public qryScriptRuleTableMissingStandardColumnsDataReader()
		{
		}
	}
}

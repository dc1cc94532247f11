/*
 * Concrete reader that takes its select methods, typed getters and null checks unchanged from the
 * base class.
 */
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using System.Data.OleDb;

using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
	///<summary>
	///DataReader class for qryScriptRuleDatatypeDatetimeToSmalldatetime
	///</summary>
	public class qryScriptRuleDatatypeDatetimeToSmalldatetimeDataReader : qryScriptRuleDatatypeDatetimeToSmalldatetimeDataReaderBase
	{
		/// <summary>
		/// The base constructor runs first and assigns Connection from CommonFactory.
		/// </summary>
		public qryScriptRuleDatatypeDatetimeToSmalldatetimeDataReader()
		{
		}
	}
}

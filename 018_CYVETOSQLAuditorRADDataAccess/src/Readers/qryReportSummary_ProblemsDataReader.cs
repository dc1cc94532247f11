using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.DataAccess;
using CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
	/// <summary>
	/// Class: qryReportSummary_ProblemsDataReader
	/// Note: This class is a subclasses of a base class. Please put any business logic
	/// that is specific to this class in this class, any business logic that is applicable
	/// to all similar tables should go in the base class.
	/// </summary>
	public class qryReportSummary_ProblemsDataReader : qryReportSummary_ProblemsDataReaderBase
	{
		/// <summary>
		/// The base class supplies all columns and queries, so this constructor adds nothing; any
		/// logic that applies only to the problem summary report belongs here.
		/// </summary>
		public qryReportSummary_ProblemsDataReader()
		{
		}
	}
}

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
    using System.Data.OleDb;
    using System.Web;
    using global::RAD.AppFramework.Data;
    using global::RAD.AppFramework.QueryObjects;
    using CYVETO.SQLAuditor.RAD.Common;
    using CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base;

    /// <summary>
    /// DataReader class for qryReportSummaryDataReader methods and properties
    /// object that represents the qryReportSummary query.
    /// </summary>
    public class qryReportSummaryDataReader : qryReportSummaryDataReaderBase
    {
        /// <summary>
        ///  Constructor that will create a DatabaseAccessObjectFactory and
        /// Connection object.
        /// </summary>
        public qryReportSummaryDataReader() : base()
        {
        }
    }
}

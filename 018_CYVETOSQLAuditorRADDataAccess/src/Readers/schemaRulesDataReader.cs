namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
    using System.Data.OleDb;
    using System.Web;
    using global::RAD.AppFramework.Data;
    using global::RAD.AppFramework.QueryObjects;
    using CYVETO.SQLAuditor.RAD.Common;
    using CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base;

    /// <summary>
    /// DataReader class for schemaRulesDataReader methods and properties
    /// object that represents the vw_schemaRules view.
    /// </summary>
    public class schemaRulesDataReader : schemaRulesDataReaderBase
    {
        /// <summary>
        ///  Constructor that will create a DatabaseAccessObjectFactory and
        /// Connection object.
        /// </summary>
        public schemaRulesDataReader() : base()
        {
        }
    }
}

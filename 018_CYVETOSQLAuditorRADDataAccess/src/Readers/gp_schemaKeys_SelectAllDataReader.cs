namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
    using System.Data.OleDb;
    using System.Web;
    using global::RAD.AppFramework.Data;
    using global::RAD.AppFramework.QueryObjects;
    using CYVETO.SQLAuditor.RAD.Common;

    /// <summary>
    /// DataReader class for gp_schemaKeys_SelectAllDataReader methods and properties
    /// object that represents the gp_schemaKeys_SelectAll stored procedure.
    /// </summary>
    public class gp_schemaKeys_SelectAllDataReader : CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base.gp_schemaKeys_SelectAllDataReaderBase
    {
        /// <summary>
        ///  Constructor that will create a DatabaseAccessObjectFactory and
        /// Connection object.
        /// </summary>
        public gp_schemaKeys_SelectAllDataReader() : base()
        {
        }
    }
}

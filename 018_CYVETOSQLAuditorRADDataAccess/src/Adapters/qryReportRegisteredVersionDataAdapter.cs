/*
 * Concrete adapter for qryReportRegisteredVersion that adds only constructors and one shared
 * instance. The instance is built with the parameterless constructor when the type is initialized,
 * so no connection is passed to it.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	using System.Data.OleDb;
	using global::RAD.AppFramework.Data;
	using global::RAD.AppFramework.QueryObjects;
	using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;
	
    public class qryReportRegisteredVersionDataAdapter : qryReportRegisteredVersionDataAdapterBase
    {
		private static qryReportRegisteredVersionDataAdapter m_Instance = new qryReportRegisteredVersionDataAdapter();
		
		public qryReportRegisteredVersionDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
		{
		}
		
		public qryReportRegisteredVersionDataAdapter() 
		{
		}
		
		public static qryReportRegisteredVersionDataAdapter Instance
		{
			get { return m_Instance; }
		}
    }
}

/*
 * Exposes one shared gp_tblReport_SelectAll adapter through Instance, built with no connection.
 * Public constructors remain for callers that need their own instance or one tied to a given
 * DatabaseConnection.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	using global::RAD.AppFramework.Data;
	using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;
		
	
	
	public class gp_tblReport_SelectAllDataAdapter : gp_tblReport_SelectAllDataAdapterBase
	{
	
		/// <summary>
		/// Assigned only in the static constructor, so every Instance read returns the same object.
		/// </summary>
		private static gp_tblReport_SelectAllDataAdapter m_Instance;

		
		public gp_tblReport_SelectAllDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
		{
		}
		
		public gp_tblReport_SelectAllDataAdapter() : base()
		{
		}
	
		/// <summary>
		/// Creates the shared instance once.
		/// </summary>
		static gp_tblReport_SelectAllDataAdapter()
		{
			m_Instance = new gp_tblReport_SelectAllDataAdapter();
		}
	
		public static gp_tblReport_SelectAllDataAdapter Instance
		{
			get {return m_Instance;}
		}
	}
}

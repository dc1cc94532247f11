/*
 * Provides one shared viewtblMenu adapter through Instance, created once by the static
 * constructor; the public constructors build separate instances.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	using global::RAD.AppFramework.Data;
	using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;
		
	
	
	public class viewtblMenuDataAdapter : viewtblMenuDataAdapterBase
	{
	
		private static viewtblMenuDataAdapter m_Instance;

		
		public viewtblMenuDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
		{
		}
		
		public viewtblMenuDataAdapter() : base()
		{
		}
	
		static viewtblMenuDataAdapter()
		{
			m_Instance = new viewtblMenuDataAdapter();
		}
	
		public static viewtblMenuDataAdapter Instance
		{
			get {return m_Instance;}
		}
	}
}

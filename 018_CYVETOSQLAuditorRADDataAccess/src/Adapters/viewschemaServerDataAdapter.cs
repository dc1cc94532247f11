/*
 * Adds one shared viewschemaServer adapter. The static constructor builds it once with the
 * parameterless constructor, and Instance returns it. The other constructor binds a new adapter to
 * a given connection.
 */
using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	public class viewschemaServerDataAdapter : viewschemaServerDataAdapterBase
	{
		private static viewschemaServerDataAdapter m_Instance;
	
		public viewschemaServerDataAdapter(DatabaseConnection dbconnection) : base (dbconnection)
		{
		}
		
		public viewschemaServerDataAdapter() 
		{
		}
		
		static viewschemaServerDataAdapter()
		{
			m_Instance = new viewschemaServerDataAdapter();
		}

		public static viewschemaServerDataAdapter Instance
		{
			get
			{
				return m_Instance;
			}
		}
	}
}

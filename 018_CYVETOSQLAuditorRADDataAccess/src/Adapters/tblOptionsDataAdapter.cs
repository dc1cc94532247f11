/*
 * Concrete adapter for the tblOptions table. The static constructor creates one shared default
 * instance, available through Instance. Other instances can be built directly, optionally on a
 * given connection.
 */
using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	/// <summary>
	/// Data Access Adapter to access the tblOptions table.
	/// </summary>
	public class tblOptionsDataAdapter : tblOptionsDataAdapterBase
	{
		private static tblOptionsDataAdapter m_Instance;

		public tblOptionsDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
		{
		}


		public tblOptionsDataAdapter() : base()
		{
		}

		static tblOptionsDataAdapter()
		{
			m_Instance = new tblOptionsDataAdapter();
		}

		public static tblOptionsDataAdapter Instance
		{
			get { return m_Instance; }
		}
	}

}

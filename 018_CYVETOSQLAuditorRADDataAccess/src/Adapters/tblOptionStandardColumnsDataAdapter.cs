/*
 * Concrete adapter for the tblOptionStandardColumns table. The static constructor makes a single
 * shared default instance exposed through Instance. Callers can also construct their own, with or
 * without a specific database connection.
 */
using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	/// <summary>
	/// Data Access Adapter to access the tblOptionStandardColumns table.
	/// </summary>
	public class tblOptionStandardColumnsDataAdapter : tblOptionStandardColumnsDataAdapterBase
	{
		private static tblOptionStandardColumnsDataAdapter m_Instance;

		public tblOptionStandardColumnsDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
		{
		}


		public tblOptionStandardColumnsDataAdapter() : base()
		{
		}

		static tblOptionStandardColumnsDataAdapter()
		{
			m_Instance = new tblOptionStandardColumnsDataAdapter();
		}

		public static tblOptionStandardColumnsDataAdapter Instance
		{
			get { return m_Instance; }
		}
	}

}

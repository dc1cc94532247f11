/*
 * Concrete adapter for the viewtblReservedWords view. The static constructor creates one shared
 * default instance, reached through Instance. Callers can also construct separate adapters, with
 * or without their own connection.
 */
using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	/// <summary>
	/// Data Access Adapter to access the viewtblReservedWords database view.
	/// </summary>
	public class viewtblReservedWordsDataAdapter : viewtblReservedWordsDataAdapterBase
	{
		private static viewtblReservedWordsDataAdapter m_Instance;

		public viewtblReservedWordsDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
		{
		}


		public viewtblReservedWordsDataAdapter() : base()
		{
		}

		static viewtblReservedWordsDataAdapter()
		{
			m_Instance = new viewtblReservedWordsDataAdapter();
		}

		public static viewtblReservedWordsDataAdapter Instance
		{
			get { return m_Instance; }
		}
	}

}

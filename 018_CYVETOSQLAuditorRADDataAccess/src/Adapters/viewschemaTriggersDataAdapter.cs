/*
 * Provides one shared viewschemaTriggersDataAdapter through Instance. The public constructors
 * allow other adapters, including one bound to a supplied connection and transaction.
 */
using System.Data.SqlTypes;
using System.Data.OleDb;

using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;

using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	public class viewschemaTriggersDataAdapter : viewschemaTriggersDataAdapterBase
	{
		private static viewschemaTriggersDataAdapter m_Instance;

		#region Constructors
		public viewschemaTriggersDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
		{
		}

		public viewschemaTriggersDataAdapter() : base()
		{
		}
		#endregion

		#region CreateSingleton
		/// <summary>
		/// Runs once before first use of the type; the shared adapter it creates keeps the base
		/// class's own connection setup.
		/// </summary>
		static viewschemaTriggersDataAdapter()
		{
			m_Instance = new viewschemaTriggersDataAdapter();
		}

		public static viewschemaTriggersDataAdapter Instance
		{
			get
			{
				return m_Instance;
			}
		}
		#endregion
	}
}

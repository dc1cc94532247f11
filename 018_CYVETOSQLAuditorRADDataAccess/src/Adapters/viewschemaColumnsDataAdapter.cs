/*
 * Gives viewschemaColumnsDataAdapter a shared Instance, built once by the static constructor
 * without a connection argument. Callers using Instance share its cached write commands, while the
 * public constructors can still create separate, connection-bound adapters.
 */
using RAD.AppFramework.Data;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	using System.Data.OleDb;
	using System.Data.SqlClient;
	using System.Data.Common;
	
	using CYVETO.SQLAuditor.RAD.Common;
	using DataAccess.Adapters.Base;


	public class viewschemaColumnsDataAdapter: CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base.viewschemaColumnsDataAdapterBase
	{
		private static viewschemaColumnsDataAdapter m_Instance;

		public viewschemaColumnsDataAdapter(DatabaseConnection dbconnection): base(dbconnection)
		{
		}

		public viewschemaColumnsDataAdapter():base()
		{
		}

		
		

		static viewschemaColumnsDataAdapter()
		{
			m_Instance = new viewschemaColumnsDataAdapter();
		}
		
		public static viewschemaColumnsDataAdapter Instance
		{
			get
			{
				return m_Instance;
			}
		}
	}
}

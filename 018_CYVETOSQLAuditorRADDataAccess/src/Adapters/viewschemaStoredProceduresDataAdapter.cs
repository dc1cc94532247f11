/*
 * Concrete adapter for the viewschemaStoredProcedures view over its base class. The static
 * constructor builds a shared default instance returned by Instance. The public constructors let
 * callers make their own adapters, optionally on a supplied connection.
 */
using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	/// <summary>
	/// Data Access Adapter to access the viewschemaStoredProcedures database view.
	/// </summary>
	public class viewschemaStoredProceduresDataAdapter : viewschemaStoredProceduresDataAdapterBase
	{
		private static viewschemaStoredProceduresDataAdapter m_Instance;

		public viewschemaStoredProceduresDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
		{
		}


		public viewschemaStoredProceduresDataAdapter() : base()
		{
		}

		static viewschemaStoredProceduresDataAdapter()
		{
			m_Instance = new viewschemaStoredProceduresDataAdapter();
		}

		public static viewschemaStoredProceduresDataAdapter Instance
		{
			get { return m_Instance; }
		}
	}

}

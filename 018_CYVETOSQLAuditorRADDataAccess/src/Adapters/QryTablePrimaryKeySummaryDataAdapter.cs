/*
 * Concrete adapter for the qryTablePrimaryKeySummary view over its base class. The static
 * constructor creates one shared instance with the default constructor, read through Instance.
 * Callers may still create their own adapters, optionally on a given connection.
 */
using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	/// <summary>
	/// Data Access Adapter to access the qryTablePrimaryKeySummary database view.
	/// </summary>
	public class QryTablePrimaryKeySummaryDataAdapter : QryTablePrimaryKeySummaryDataAdapterBase
	{
		private static QryTablePrimaryKeySummaryDataAdapter m_Instance;

		public QryTablePrimaryKeySummaryDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
		{
		}


		public QryTablePrimaryKeySummaryDataAdapter() : base()
		{
		}

		static QryTablePrimaryKeySummaryDataAdapter()
		{
			m_Instance = new QryTablePrimaryKeySummaryDataAdapter();
		}

		public static QryTablePrimaryKeySummaryDataAdapter Instance
		{
			get { return m_Instance; }
		}
	}

}

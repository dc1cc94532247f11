using System.Data.SqlTypes;
using System.Data.OleDb;


using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.DataAccess;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
	{
	/// <summary>
	/// Summary description for viewtblReportDataAdapter.
	/// </summary>
	public class viewtblReportDataAdapter : viewtblReportDataAdapterBase
		{
		/// <summary>
		/// A static instance of the viewtblReportDataAdapter
		/// </summary>
		private static viewtblReportDataAdapter m_Instance;
		
		/// <summary>
		/// Creates an adapter that uses the given connection and its transaction instead of the
		/// shared Instance.
		/// </summary>
		public viewtblReportDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
			{
			}


		public viewtblReportDataAdapter() : base()
			{
			}


		/// <summary>
		/// A static instance of the viewtblReportDataAdapter
		/// </summary>
		static viewtblReportDataAdapter()
			{
			// Built once per process with the parameterless constructor; every user of Instance
			// shares one adapter, its connection and its cached commands.
			m_Instance = new viewtblReportDataAdapter();
			}


		/// <summary>
		/// Read only reference to the static instance of the viewtblReportDataAdapter
		/// </summary>
		public static viewtblReportDataAdapter Instance
			{
			get
				{
				return m_Instance;
				}
			}
		}
	}

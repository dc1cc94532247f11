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
	/// Summary description for tblRuleCategoryDataAdapter.
	/// </summary>
	public class tblRuleCategoryDataAdapter : tblRuleCategoryDataAdapterBase
		{
		/// <summary>
		/// A static instance of the tblRuleCategoryDataAdapter
		/// </summary>
		private static tblRuleCategoryDataAdapter m_Instance;
		
		/// <summary>
		/// Creates an adapter that uses the given connection and its transaction instead of the
		/// shared Instance.
		/// </summary>
		public tblRuleCategoryDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
			{
			}


		public tblRuleCategoryDataAdapter() : base()
			{
			}


		/// <summary>
		/// A static instance of the tblRuleCategoryDataAdapter
		/// </summary>
		static tblRuleCategoryDataAdapter()
			{
			// Built once per process with the parameterless constructor; every user of Instance
			// shares one adapter, its connection and its cached commands.
			m_Instance = new tblRuleCategoryDataAdapter();
			}


		/// <summary>
		/// Read only reference to the static instance of the tblRuleCategoryDataAdapter
		/// </summary>
		public static tblRuleCategoryDataAdapter Instance
			{
			get
				{
				return m_Instance;
				}
			}
		}
	}

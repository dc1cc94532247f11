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
	/// Summary description for viewtblRuleExceptDataAdapter.
	/// </summary>
	public class viewtblRuleExceptDataAdapter : viewtblRuleExceptDataAdapterBase
		{
		/// <summary>
		/// A static instance of the viewtblRuleExceptDataAdapter
		/// </summary>
		private static viewtblRuleExceptDataAdapter m_Instance;
		
		/// <summary>
		/// Creates an adapter that uses the given connection and its transaction instead of the
		/// shared Instance.
		/// </summary>
		public viewtblRuleExceptDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
			{
			}


		public viewtblRuleExceptDataAdapter() : base()
			{
			}


		/// <summary>
		/// A static instance of the viewtblRuleExceptDataAdapter
		/// </summary>
		static viewtblRuleExceptDataAdapter()
			{
			// Built once per process with the parameterless constructor; every user of Instance
			// shares one adapter, its connection and its cached commands.
			m_Instance = new viewtblRuleExceptDataAdapter();
			}


		/// <summary>
		/// Read only reference to the static instance of the viewtblRuleExceptDataAdapter
		/// </summary>
		public static viewtblRuleExceptDataAdapter Instance
			{
			get
				{
				return m_Instance;
				}
			}
		}
	}

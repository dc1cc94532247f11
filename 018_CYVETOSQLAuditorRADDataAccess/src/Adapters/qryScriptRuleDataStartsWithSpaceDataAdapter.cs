/*
 * Offers a single shared qryScriptRuleDataStartsWithSpaceDataAdapter through Instance. The two
 * public constructors pass straight to the base class and still allow separate adapters.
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
	public class qryScriptRuleDataStartsWithSpaceDataAdapter : qryScriptRuleDataStartsWithSpaceDataAdapterBase
	{
		private static qryScriptRuleDataStartsWithSpaceDataAdapter m_Instance;

		#region Constructors
		public qryScriptRuleDataStartsWithSpaceDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
		{
		}

		public qryScriptRuleDataStartsWithSpaceDataAdapter() : base()
		{
		}
		#endregion

		#region CreateSingleton
		/// <summary>
		/// The runtime runs this once, before first use of the type, and it uses the parameterless
		/// constructor, so Instance always returns that one object.
		/// </summary>
		static qryScriptRuleDataStartsWithSpaceDataAdapter()
		{
			m_Instance = new qryScriptRuleDataStartsWithSpaceDataAdapter();
		}

		public static qryScriptRuleDataStartsWithSpaceDataAdapter Instance
		{
			get
			{
				return m_Instance;
			}
		}
		#endregion
	}
}

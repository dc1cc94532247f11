#region Using Directives

using System.Data.OleDb;

using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;

using CYVETO.SQLAuditor.RAD.Common;

using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;
#endregion Using Directives

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
 public class viewtblRuleDataAdapter : viewtblRuleDataAdapterBase
	{
		/// <summary>
		/// The shared instance is built once, before the first use of the type.
		/// </summary>
		static viewtblRuleDataAdapter() 
		{
			// The shared instance uses the parameterless constructor; pass a DatabaseConnection to
			// another constructor to join a given transaction.
			m_Instance = new viewtblRuleDataAdapter();
		}

		private static viewtblRuleDataAdapter m_Instance;

		#region CustomConstructorChainDerivedCandidate

		/// <summary>
		/// Initializes a new instance of the <see cref="viewtblRuleDataAdapter"/> class.
		/// </summary>
		/// <param name="dbconnection">The dbconnection.</param>
		public viewtblRuleDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
		{
		}


		#endregion


		public viewtblRuleDataAdapter()
		{
		}
		#region Instance Property

		/// <value>
		/// Singleton pattern to return an instance of the Adapter.
		/// </value>
		public static viewtblRuleDataAdapter Instance
		{
			get { return m_Instance; }
		}

		#endregion
	}
}

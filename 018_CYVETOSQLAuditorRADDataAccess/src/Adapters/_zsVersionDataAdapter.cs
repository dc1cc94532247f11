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
 public class _zsVersionDataAdapter : _zsVersionDataAdapterBase
	{
		/// <summary>
		/// The static constructor builds the shared instance once, before the first use of the
		/// type, using the parameterless constructor.
		/// </summary>
		static _zsVersionDataAdapter() 
		{
			// The shared instance runs on the default connection setup; use the constructor taking
			// a DatabaseConnection for another connection or transaction.
			m_Instance = new _zsVersionDataAdapter();
		}

		private static _zsVersionDataAdapter m_Instance;

		#region CustomConstructorChainDerivedCandidate

		/// <summary>
		/// Initializes a new instance of the <see cref="_zsVersionDataAdapter"/> class.
		/// </summary>
		/// <param name="dbconnection">The dbconnection.</param>
		public _zsVersionDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
		{
		}


		#endregion


		public _zsVersionDataAdapter()
		{
		}
		#region Instance Property

		/// <value>
		/// Singleton pattern to return an instance of the Adapter.
		/// </value>
		public static _zsVersionDataAdapter Instance
		{
			get { return m_Instance; }
		}

		#endregion
	}
}

/*
 * Holds a single shared viewschemaTablesDataAdapter behind Instance; the public constructors
 * forward to the base class and can still create further adapters.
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
	public class viewschemaTablesDataAdapter : viewschemaTablesDataAdapterBase
	{
		private static viewschemaTablesDataAdapter m_Instance;

		#region Constructors
		public viewschemaTablesDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
		{
		}

		public viewschemaTablesDataAdapter() : base()
		{
		}
		#endregion

		#region CreateSingleton
		/// <summary>
		/// Executed once before the type is first touched, so all reads of Instance see the same
		/// object, built without a connection argument.
		/// </summary>
		static viewschemaTablesDataAdapter()
		{
			m_Instance = new viewschemaTablesDataAdapter();
		}

		public static viewschemaTablesDataAdapter Instance
		{
			get
			{
				return m_Instance;
			}
		}
		#endregion
	}
}

/*
 * Keeps one shared schemaDefaultsDataAdapter reachable through Instance, while both public
 * constructors forward to the base class for callers needing their own adapter.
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
	public class schemaDefaultsDataAdapter : schemaDefaultsDataAdapterBase
	{
		private static schemaDefaultsDataAdapter m_Instance;

		#region Constructors
		public schemaDefaultsDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
		{
		}

		public schemaDefaultsDataAdapter() : base()
		{
		}
		#endregion

		#region CreateSingleton
		/// <summary>
		/// Called once by the runtime before the type's first use; the instance it builds gets no
		/// connection argument.
		/// </summary>
		static schemaDefaultsDataAdapter()
		{
			m_Instance = new schemaDefaultsDataAdapter();
		}

		public static schemaDefaultsDataAdapter Instance
		{
			get
			{
				return m_Instance;
			}
		}
		#endregion
	}
}

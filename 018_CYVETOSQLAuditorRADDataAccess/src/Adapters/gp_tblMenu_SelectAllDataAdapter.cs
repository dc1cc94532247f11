using System.Data.OleDb;

using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	/// <summary>
	/// Access object for the tblMenu_SelectAll
	/// table in the database.
	/// </summary>
	public class gp_tblMenu_SelectAllDataAdapter : Base.gp_tblMenu_SelectAllDataAdapterBase
	{
		/// <summary>
		/// Shared by every caller. It is created through the parameterless constructor, so it is
		/// never bound to a caller's transaction.
		/// </summary>
		private static gp_tblMenu_SelectAllDataAdapter m_Instance;

		/// <summary>
		/// Use this constructor when the work must join an existing connection and transaction,
		/// instead of using Instance.
		/// </summary>
		public gp_tblMenu_SelectAllDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
		{
		}

		public gp_tblMenu_SelectAllDataAdapter() : base()
		{
		}

		/// <summary>
		/// Runs once per AppDomain, before Instance is first read, so Instance is never null.
		/// </summary>
		static gp_tblMenu_SelectAllDataAdapter()
		{
			m_Instance = new gp_tblMenu_SelectAllDataAdapter();
		}

		#region Properties

		/// <summary>
		/// Singleton object which is not associated with a transaction.
		/// </summary>
		public static gp_tblMenu_SelectAllDataAdapter Instance
		{
			get
			{
				return m_Instance;
			}
		}
		#endregion


    }

}

/*
 * Subclass of gp_schemaConstraints_SelectAllDataAdapterBase that adds only constructors and one
 * shared instance, created by the static constructor and returned by Instance.
 */
using System.Data.OleDb;
using System.Data.SqlClient;
using RAD.AppFramework;
using RAD.AppFramework.QueryObjects;
using RAD.AppFramework.Data;

using CYVETO.SQLAuditor.RAD.DataAccess;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	public class gp_schemaConstraints_SelectAllDataAdapter : gp_schemaConstraints_SelectAllDataAdapterBase
	{
		/// <summary>
		/// Passes the connection to the base, which sets up the commands and mapping before binding
		/// it.
		/// </summary>
		public gp_schemaConstraints_SelectAllDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
		{
		}

		public gp_schemaConstraints_SelectAllDataAdapter()
		{
		}
		#region Instance...

		/// <summary>
		/// Made once, by the static constructor below.
		/// </summary>
		private static gp_schemaConstraints_SelectAllDataAdapter m_Instance;
		
		/// <summary>
		/// Runs once for this type, before Instance is first read. The shared object uses the
		/// parameterless constructor, so it is never bound through UseConnectionAndTransaction
		/// here.
		/// </summary>
		static gp_schemaConstraints_SelectAllDataAdapter()
		{
			// Create the singleton instance
			m_Instance = new gp_schemaConstraints_SelectAllDataAdapter();
		}

		/// <summary>
		/// Gets the singleton instance of the gp_schemaConstraints_SelectAllDataAdapter class.
		/// </summary>
		public static gp_schemaConstraints_SelectAllDataAdapter Instance
		{
			get
			{
				// Each caller gets this same object, so any connection or command state set on it
				// is shared.
				return m_Instance;
			}
		}

		#endregion
	}
}

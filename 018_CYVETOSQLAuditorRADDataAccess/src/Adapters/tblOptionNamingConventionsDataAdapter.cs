using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;
using System.Data.OleDb;


namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	/// <summary>
	/// Adapter for tblOptionNamingConventions. All data access comes from the generated base.
	/// </summary>
	public class tblOptionNamingConventionsDataAdapter : Base.tblOptionNamingConventionsDataAdapterBase
	{

		#region "Constructors"

		/// <summary>
		/// Constructor taking an existing DatabaseConnection, which may already have an 
		/// open transaction. This then initializes the Select, Insert, Update and Delete
		/// Commands to use the ViewtblOptionNamingConventionsList FK
		/// </summary>
		/// <param name="dbconnection"></param>
		public tblOptionNamingConventionsDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
		{}

		public tblOptionNamingConventionsDataAdapter()
		{}

		#endregion

		/// <summary>
		/// An explicit static constructor makes m_Instance be created when the type is first
		/// touched.
		/// </summary>
		static tblOptionNamingConventionsDataAdapter(){}

		/// <summary>
		/// This is a shared single instance. Code that needs its own connection or transaction
		/// should use the DatabaseConnection constructor.
		/// </summary>
		private static tblOptionNamingConventionsDataAdapter m_Instance = new tblOptionNamingConventionsDataAdapter();
		public static tblOptionNamingConventionsDataAdapter Instance
		{
			get{ return m_Instance;}
		}

	}
}

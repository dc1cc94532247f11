using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;
using System.Data.OleDb;


namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	/// <summary>
	/// Adapter for the reserved word source view. All data access comes from the generated base
	/// class.
	/// </summary>
	public class viewtblReservedWordSourceDataAdapter : Base.viewtblReservedWordSourceDataAdapterBase
	{

		#region "Constructors"

		/// <summary>
		/// Constructor taking an existing DatabaseConnection, which may already have an 
		/// open transaction. This then initializes the Select, Insert, Update and Delete
		/// Commands to use the ViewviewtblReservedWordSourceList FK
		/// </summary>
		/// <param name="dbconnection"></param>
		public viewtblReservedWordSourceDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
		{}

		public viewtblReservedWordSourceDataAdapter()
		{}

		#endregion

		/// <summary>
		/// An explicit static constructor makes the m_Instance initializer run when the type is
		/// first used, not at an earlier point the runtime chooses.
		/// </summary>
		static viewtblReservedWordSourceDataAdapter(){}

		/// <summary>
		/// A single instance built with the default constructor is shared by every caller of
		/// Instance.
		/// </summary>
		private static viewtblReservedWordSourceDataAdapter m_Instance = new viewtblReservedWordSourceDataAdapter();
		public static viewtblReservedWordSourceDataAdapter Instance
		{
			get{ return m_Instance;}
		}

	}
}

using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;
using System.Data.OleDb;


namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	/// <summary>
	/// Adapter for the schema indexes view, with all behaviour taken from the base class.
	/// </summary>
	public class viewschemaIndexesDataAdapter : Base.viewschemaIndexesDataAdapterBase
	{

		#region "Constructors"

		/// <summary>
		/// Constructor taking an existing DatabaseConnection, which may already have an 
		/// open transaction. This then initializes the Select, Insert, Update and Delete
		/// Commands to use the ViewviewschemaIndexesList FK
		/// </summary>
		/// <param name="dbconnection"></param>
		public viewschemaIndexesDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
		{}

		public viewschemaIndexesDataAdapter()
		{}

		#endregion

		/// <summary>
		/// An explicit static constructor keeps the creation of m_Instance tied to the first use of
		/// the type.
		/// </summary>
		static viewschemaIndexesDataAdapter(){}

		/// <summary>
		/// This is a single shared instance. Callers of Instance all use the same adapter and its
		/// connection.
		/// </summary>
		private static viewschemaIndexesDataAdapter m_Instance = new viewschemaIndexesDataAdapter();
		public static viewschemaIndexesDataAdapter Instance
		{
			get{ return m_Instance;}
		}
	}
}

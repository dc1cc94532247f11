using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;
using System.Data.OleDb;


namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	/// <summary>
	/// Adapter for schemaVersion, with all commands taken from the base class.
	/// </summary>
	public class schemaVersionDataAdapter : Base.schemaVersionDataAdapterBase
	{

		#region "Constructors"

		/// <summary>
		/// Constructor taking an existing DatabaseConnection, which may already have an 
		/// open transaction. This then initializes the Select, Insert, Update and Delete
		/// Commands to use the ViewschemaVersionList FK
		/// </summary>
		/// <param name="dbconnection"></param>
		public schemaVersionDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
		{}

		public schemaVersionDataAdapter()
		{}

		#endregion

		/// <summary>
		/// The explicit static constructor defers the instance initializer to first use.
		/// </summary>
		static schemaVersionDataAdapter(){}

		/// <summary>
		/// One shared adapter is created with the default constructor and returned by Instance.
		/// </summary>
		private static schemaVersionDataAdapter m_Instance = new schemaVersionDataAdapter();
		public static schemaVersionDataAdapter Instance
		{
			get{ return m_Instance;}
		}
	}
}

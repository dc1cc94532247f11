using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;
using System.Data.OleDb;


namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	/// <summary>
	/// Adapter for tblRuleSQL. The generated base provides all commands.
	/// </summary>
	public class tblRuleSQLDataAdapter : Base.tblRuleSQLDataAdapterBase
	{

		#region "Constructors"

		/// <summary>
		/// Constructor taking an existing DatabaseConnection, which may already have an 
		/// open transaction. This then initializes the Select, Insert, Update and Delete
		/// Commands to use the ViewtblRuleSQLList FK
		/// </summary>
		/// <param name="dbconnection"></param>
		public tblRuleSQLDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
		{}

		public tblRuleSQLDataAdapter()
		{}

		#endregion

		/// <summary>
		/// The explicit static constructor delays creating the instance until the type is first
		/// used.
		/// </summary>
		static tblRuleSQLDataAdapter(){}

		/// <summary>
		/// One adapter is built with the default constructor and shared through Instance.
		/// </summary>
		private static tblRuleSQLDataAdapter m_Instance = new tblRuleSQLDataAdapter();
		public static tblRuleSQLDataAdapter Instance
		{
			get{ return m_Instance;}
		}

	}
}

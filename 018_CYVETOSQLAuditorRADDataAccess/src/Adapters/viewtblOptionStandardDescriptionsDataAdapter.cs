using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;
using System.Data.OleDb;


namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	/// <summary>
	/// Adapter for viewtblOptionStandardDescriptions. It inherits insert, update, delete and
	/// identity handling from the base.
	/// </summary>
	public class viewtblOptionStandardDescriptionsDataAdapter : Base.viewtblOptionStandardDescriptionsDataAdapterBase
	{

		#region "Constructors"

		/// <summary>
		/// Constructor taking an existing DatabaseConnection, which may already have an 
		/// open transaction. This then initializes the Select, Insert, Update and Delete
		/// Commands to use the ViewviewtblOptionStandardDescriptionsList FK
		/// </summary>
		/// <param name="dbconnection"></param>
		public viewtblOptionStandardDescriptionsDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
		{}

		public viewtblOptionStandardDescriptionsDataAdapter()
		{}

		#endregion

		/// <summary>
		/// The explicit static constructor defers creating m_Instance until the type is first used.
		/// </summary>
		static viewtblOptionStandardDescriptionsDataAdapter(){}

		/// <summary>
		/// The default constructor runs once here. That also resets the shared static identity
		/// command.
		/// </summary>
		private static viewtblOptionStandardDescriptionsDataAdapter m_Instance = new viewtblOptionStandardDescriptionsDataAdapter();
		public static viewtblOptionStandardDescriptionsDataAdapter Instance
		{
			get{ return m_Instance;}
		}

	}
}

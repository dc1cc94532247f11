using System.Data.OleDb;
using System.Data.SqlClient;
using System.Data.SqlTypes;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using RAD.AppFramework;
using Common = CYVETO.SQLAuditor.RAD.Common;
using DataAccess = CYVETO.SQLAuditor.RAD.DataAccess;
using Base = CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	///<summary>
	/// qryReportRuleDateDataViolatesUserSettingsDataAdapter Data Class. 
	/// Provides access to the data source.
	/// </summary>
	public class qryReportRuleDateDataViolatesUserSettingsDataAdapter : Base.qryReportRuleDateDataViolatesUserSettingsDataAdapterBase
	{
		/// <summary>
		/// Holds the one shared instance, built with the parameterless constructor, so it uses the
		/// default factory and does not join any caller's transaction.
		/// </summary>
		private static qryReportRuleDateDataViolatesUserSettingsDataAdapter m_Instance; 

		#region Constructors

		/// <summary>
		/// Constructor to provide for the database connection.  This should
		/// be used when forming transactions
		/// </summary>
		/// <param name="dbconnection">database connection</param>
		public qryReportRuleDateDataViolatesUserSettingsDataAdapter(DatabaseConnection dbconnection) : base ( dbconnection )
		{
		}
		
		/// <summary>
		/// Provides base initialization which includes setting the table mapping,
		/// define stored procedure names, and create a SqlDataAdapter object.
		/// </summary>
		public qryReportRuleDateDataViolatesUserSettingsDataAdapter() : base()
		{
		}

		/// <summary>
		/// The runtime runs this static constructor once, before the first use of the class.
		/// </summary>
		static qryReportRuleDateDataViolatesUserSettingsDataAdapter()
		{
			// Built eagerly, so a fault in the base setup shows up as a
			// TypeInitializationException on first access.
			m_Instance = new qryReportRuleDateDataViolatesUserSettingsDataAdapter();
		}

		#endregion

		#region Properties

		/// <summary>
		/// Every caller shares this one object, so the commands Update builds and caches are shared
		/// too; code that needs its own transaction should create an adapter with the connection
		/// constructor.
		/// </summary>
		public static qryReportRuleDateDataViolatesUserSettingsDataAdapter Instance
		{
			get 
			{
				return m_Instance;
			} 
		}

		#endregion
	}
}

using RAD.AppFramework;
using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	/// <summary>
	/// Automatically generated strongly type Data Access Objects (DataAdapters)
	/// This file contains the DataAdapter that Inherits from the Base adapter.  Specific custom code should
	/// be contained in this adapter.
	/// 
	/// DataAdapters are a low generic Data access patterns for working with data.
	/// Modifications to this file are not overwritten.
	/// In most cases you can use this adapter (Inherits from the BaseClass) with no modifications.
	/// 
	/// Please use code access security to limit the creation of this component in applications
	/// </summary>
	public class gp_qryMenuLevel1_SelectAllDataAdapter : CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base.gp_qryMenuLevel1_SelectAllDataAdapterBase
	{  // base class

		// singleton pattern

		static gp_qryMenuLevel1_SelectAllDataAdapter m_Instance;
		
		/// <summary>
		/// Joins the caller's connection and transaction instead of the default.
		/// </summary>
		public gp_qryMenuLevel1_SelectAllDataAdapter(DatabaseConnection dbconnection): base(dbconnection)
		{
		}

		/// <summary>
		/// Default connection; used for the shared Instance.
		/// </summary>
		public gp_qryMenuLevel1_SelectAllDataAdapter() 
		{
		}

		//singleton pattern, create a static (shared in VB.NET) instance
		static gp_qryMenuLevel1_SelectAllDataAdapter()
		{
			// Built once per application domain; every caller of Instance shares this adapter and
			// its cached commands.
			m_Instance = new gp_qryMenuLevel1_SelectAllDataAdapter();
		}

		/// <summary>
		/// Singleton pattern, the shared default instance of this class
		/// </summary>
		public static gp_qryMenuLevel1_SelectAllDataAdapter Instance
		{
			// Always the same object; construct a separate adapter to work in a different
			// transaction.
			get {return m_Instance;}
		}
	}
}

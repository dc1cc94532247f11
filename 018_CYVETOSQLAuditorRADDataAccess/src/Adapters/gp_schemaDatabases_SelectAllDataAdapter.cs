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
	public class gp_schemaDatabases_SelectAllDataAdapter : CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base.gp_schemaDatabases_SelectAllDataAdapterBase
	{  // base class

		// singleton pattern

		static gp_schemaDatabases_SelectAllDataAdapter m_Instance;
		
		/// <summary>
		/// Uses the given connection and transaction rather than the default one, so work can join
		/// a caller's transaction.
		/// </summary>
		public gp_schemaDatabases_SelectAllDataAdapter(DatabaseConnection dbconnection): base(dbconnection)
		{
		}

		/// <summary>
		/// Uses the default connection; this is also how the shared Instance is built.
		/// </summary>
		public gp_schemaDatabases_SelectAllDataAdapter() 
		{
		}

		//singleton pattern, create a static (shared in VB.NET) instance
		static gp_schemaDatabases_SelectAllDataAdapter()
		{
			// Runs once per application domain before first use. Instance keeps one adapter and
			// its cached commands for all callers, so concurrent Update calls share that state.
			m_Instance = new gp_schemaDatabases_SelectAllDataAdapter();
		}

		/// <summary>
		/// Singleton pattern, the shared default instance of this class
		/// </summary>
		public static gp_schemaDatabases_SelectAllDataAdapter Instance
		{
			// Always the same object; callers that need their own transaction should use the
			// constructor that takes a DatabaseConnection.
			get {return m_Instance;}
		}
	}
}

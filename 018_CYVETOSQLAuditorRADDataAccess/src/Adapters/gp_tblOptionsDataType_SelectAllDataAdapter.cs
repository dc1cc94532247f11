namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	using System;
	using System.Data.SqlClient;
	using System.Data.OleDb;
	using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;
	using global::RAD.AppFramework.Data;
	
	/// <summary>
	/// Summary description for gp_tblOptionsDataType_SelectAllDataAdapter.
	/// </summary>
	public class gp_tblOptionsDataType_SelectAllDataAdapter : gp_tblOptionsDataType_SelectAllDataAdapterBase
	{
		// Creation of a public static reference gives easy
		// global access while still maintaining OOP principles
		private static gp_tblOptionsDataType_SelectAllDataAdapter m_Instance;

		
		//Constructor for a custom connection, usually provided by a business object
		public gp_tblOptionsDataType_SelectAllDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
		{
		}

    
		//Constructor 
		public gp_tblOptionsDataType_SelectAllDataAdapter() : base()
		{
		}

		// Type constructor to initialize static member referenced above
		static gp_tblOptionsDataType_SelectAllDataAdapter()
		{
			// Built once when the type is first used, so all callers of Instance share one adapter
			// and its default connection.
			m_Instance = new gp_tblOptionsDataType_SelectAllDataAdapter();
		}

		// Public accessor for static instance
		public static gp_tblOptionsDataType_SelectAllDataAdapter Instance
		{
			get
			{
				return m_Instance;
			}
		}
	}


}

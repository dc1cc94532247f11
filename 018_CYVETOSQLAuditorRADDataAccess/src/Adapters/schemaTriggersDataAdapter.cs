namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
    using System.Data.Common;
    using System.Data.SqlClient;

    using global::RAD.AppFramework.Data;

	using CYVETO.SQLAuditor.RAD.Common;

	/// <summary>
	/// DataAdapter singleton class
	/// </summary>
	public class schemaTriggersDataAdapter : CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base.schemaTriggersDataAdapterBase
	{
		/// <summary>
		/// One shared instance on the default connection, created by the static constructor. Use
		/// the constructor that takes a DatabaseConnection to work inside a transaction.
		/// </summary>
		private static schemaTriggersDataAdapter m_Instance;

		public schemaTriggersDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
		{}
		
		public schemaTriggersDataAdapter()
		{}
		

		static schemaTriggersDataAdapter()
		{
			// Constructed on first use of relevant statics
			m_Instance = new schemaTriggersDataAdapter();
		}

		/// <summary>
		/// Static singleton instance property
		/// </summary>
		public static schemaTriggersDataAdapter Instance
		{
			get
			{
				return m_Instance;
			}
		}

	}
}

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
    using System.Data.Common;
    using System.Data.SqlClient;

    using global::RAD.AppFramework.Data;

	using CYVETO.SQLAuditor.RAD.Common;

	/// <summary>
	/// DataAdapter singleton class
	/// </summary>
	public class qryValidateDefaultNameDataAdapter : CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base.qryValidateDefaultNameDataAdapterBase
	{
		/// <summary>
		/// Shared instance created by the static constructor on first use. Build a separate
		/// instance from a DatabaseConnection to work inside a transaction.
		/// </summary>
		private static qryValidateDefaultNameDataAdapter m_Instance;

		public qryValidateDefaultNameDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
		{}
		
		public qryValidateDefaultNameDataAdapter()
		{}
		

		static qryValidateDefaultNameDataAdapter()
		{
			// Constructed on first use of relevant statics
			m_Instance = new qryValidateDefaultNameDataAdapter();
		}

		/// <summary>
		/// Static singleton instance property
		/// </summary>
		public static qryValidateDefaultNameDataAdapter Instance
		{
			get
			{
				return m_Instance;
			}
		}

	}
}

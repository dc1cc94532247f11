using RAD.AppFramework;
using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.Data;
using CYVETO.SQLAuditor.RAD.BusinessService.Base;
using CYVETO.SQLAuditor.RAD.Common;


namespace CYVETO.SQLAuditor.RAD.BusinessService
{
	/// <summary>
	/// This service is used to create, read, update and delete records in the
	/// gp_schemaDependants_SelectAll table.
	/// </summary>
	public partial class gp_schemaDependants_SelectAllService : gp_schemaDependants_SelectAllServiceBase
	{
  private static gp_schemaDependants_SelectAllService m_Instance;

  #region Constructors
		/// <summary>
		/// Default Constructor.
		/// </summary>
		public gp_schemaDependants_SelectAllService() : base()
		{
		}

		/// <summary>
		/// This constructor allows the service to participate within a transaction.
		/// </summary>
		/// <param name="connection"> Database connection object.</param>
		public gp_schemaDependants_SelectAllService(DatabaseConnection connection) : base(connection)
		{
		}
  #endregion


  #region Static Fields and Constructors
		/// <summary>
		/// This is the singleton gp_schemaDependants_SelectAllService instance that can be used
		/// when a transaction is not required. 
		/// </summary>
		static gp_schemaDependants_SelectAllService()
		{
			// The shared instance is made once, on first use of the class, with the default
			// constructor, so it owns its own connection and never joins a caller's transaction.
			m_Instance = new CYVETO.SQLAuditor.RAD.BusinessService.gp_schemaDependants_SelectAllService();
		}

		/// <summary>
		/// Property returns the singleton instance of gp_schemaDependants_SelectAllService .
		/// </summary>
		public static CYVETO.SQLAuditor.RAD.BusinessService.gp_schemaDependants_SelectAllService Instance
		{
			// Every caller receives the same instance and so shares one connection; use the
			// connection constructor when work must be in a transaction.
			get
			{
				return m_Instance;
			}
		}
  #endregion
	}
}

using RAD.AppFramework;
using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.Data;
using CYVETO.SQLAuditor.RAD.BusinessService.Base;
using CYVETO.SQLAuditor.RAD.Common;


namespace CYVETO.SQLAuditor.RAD.BusinessService
{
	/// <summary>
	/// This service is used to create, read, update and delete records in the
	/// viewschemaVersionTemp table.
	/// </summary>
	public partial class viewschemaVersionTempService : viewschemaVersionTempServiceBase
	{
  private static viewschemaVersionTempService m_Instance;

  #region Constructors
		/// <summary>
		/// Default Constructor.
		/// </summary>
		public viewschemaVersionTempService() : base()
		{
		}

		/// <summary>
		/// This constructor allows the service to participate within a transaction.
		/// </summary>
		/// <param name="connection"> Database connection object.</param>
		public viewschemaVersionTempService(DatabaseConnection connection) : base(connection)
		{
		}
  #endregion


  #region Static Fields and Constructors
		/// <summary>
		/// This is the singleton viewschemaVersionTempService instance that can be used
		/// when a transaction is not required. 
		/// </summary>
		static viewschemaVersionTempService()
		{
			// The shared instance is made once, on first use of the class, with the default
			// constructor, so it owns its own connection and never joins a caller's transaction.
			m_Instance = new CYVETO.SQLAuditor.RAD.BusinessService.viewschemaVersionTempService();
		}

		/// <summary>
		/// Property returns the singleton instance of viewschemaVersionTempService .
		/// </summary>
		public static CYVETO.SQLAuditor.RAD.BusinessService.viewschemaVersionTempService Instance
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

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
	/// <summary>
	/// Service object for GetAll on the gp_schemaRules_SelectAll table
	/// </summary>
	public partial class gp_schemaRules_SelectAllService : Base.gp_schemaRules_SelectAllServiceBase
	{
        private static gp_schemaRules_SelectAllService m_Instance;
        /// <summary>
        /// Static method to get an instance of the gp_schemaRules_SelectAll object.
        /// </summary>
        public static gp_schemaRules_SelectAllService Instance
        {
            get { return m_Instance; }
        }
        /// <summary>
        /// The static constructor builds the single shared instance once, before the type is first
        /// used, using the default constructor and so its own connection.
        /// </summary>
        static gp_schemaRules_SelectAllService()
        {
            // Since Instance is one object for the whole process, every caller that uses it shares
            // the same connection.
            m_Instance = new global::CYVETO.SQLAuditor.RAD.BusinessService.gp_schemaRules_SelectAllService();
        }	

		public gp_schemaRules_SelectAllService() : base()
		{
		}
	
		/// <summary>
		/// Pass a connection here when the work must run inside an existing transaction rather than
		/// on the shared instance's own connection.
		/// </summary>
		public gp_schemaRules_SelectAllService(global::RAD.AppFramework.Data.DatabaseConnection connection) : base(connection)
		{
		}	
	}
}

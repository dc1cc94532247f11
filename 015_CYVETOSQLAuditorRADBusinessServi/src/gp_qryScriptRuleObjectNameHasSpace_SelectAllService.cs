namespace CYVETO.SQLAuditor.RAD.BusinessService
{
	/// <summary>
	/// Service object for GetAll on the gp_qryScriptRuleObjectNameHasSpace_SelectAll table
	/// </summary>
	public partial class gp_qryScriptRuleObjectNameHasSpace_SelectAllService : Base.gp_qryScriptRuleObjectNameHasSpace_SelectAllServiceBase
	{
        private static gp_qryScriptRuleObjectNameHasSpace_SelectAllService m_Instance;
        /// <summary>
        /// Static method to get an instance of the gp_qryScriptRuleObjectNameHasSpace_SelectAll object.
        /// </summary>
        public static gp_qryScriptRuleObjectNameHasSpace_SelectAllService Instance
        {
            get { return m_Instance; }
        }
        /// <summary>
        /// Runs once per type, before its first use, to build the shared instance returned by
        /// Instance.
        /// </summary>
        static gp_qryScriptRuleObjectNameHasSpace_SelectAllService()
        {
            // The shared instance is built with the default constructor, so it owns its own
            // connection; every caller of Instance uses that one connection.
            m_Instance = new global::CYVETO.SQLAuditor.RAD.BusinessService.gp_qryScriptRuleObjectNameHasSpace_SelectAllService();
        }	

		public gp_qryScriptRuleObjectNameHasSpace_SelectAllService() : base()
		{
		}
	
		/// <summary>
		/// Builds a separate instance bound to the caller's connection and transaction, for use
		/// when this data must join an ongoing transaction.
		/// </summary>
		public gp_qryScriptRuleObjectNameHasSpace_SelectAllService(global::RAD.AppFramework.Data.DatabaseConnection connection) : base(connection)
		{
		}	
	}
}

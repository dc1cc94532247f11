namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
    using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;
    using global::RAD.AppFramework.Data;

    /// <summary>
    ///		Data Adapter class for the gp_schemaDefaults_SelectAll table.
    /// </summary>
    /// <remarks>
    ///		You can customize this DataAdapter by changing the SQL strings or pointing
    ///		to different stored procedures. This is the strongly typed version.
    /// </remarks>
    /// <example>C#
    ///		CYVETO.SQLAuditor.RAD.DataAccess.Adapters.gp_schemaDefaults_SelectAllDataAdapter adapter = 
    ///			new CYVETO.SQLAuditor.RAD.DataAccess.Adapters.gp_schemaDefaults_SelectAllDataAdapter();
    ///		CYVETO.SQLAuditor.RAD.DataAccess.DataSets.gp_schemaDefaults_SelectAllDataSet dataSet = 
    ///			new CYVETO.SQLAuditor.RAD.DataAccess.DataSets.gp_schemaDefaults_SelectAllDataSet();
    ///		adapter.Fill(dataSet);
    /// </example> 
    public class gp_schemaDefaults_SelectAllDataAdapter : gp_schemaDefaults_SelectAllDataAdapterBase
	{
        /// <summary>
        /// One shared instance built by the static constructor; every caller of Instance gets this
        /// same object and its cached commands.
        /// </summary>
        private static gp_schemaDefaults_SelectAllDataAdapter m_Instance;

        public gp_schemaDefaults_SelectAllDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
        {
        }

        /// <summary>
        /// This instance uses its own connection, not one shared through the other constructor.
        /// </summary>
        public gp_schemaDefaults_SelectAllDataAdapter() : base()
        {
        }
		
		static gp_schemaDefaults_SelectAllDataAdapter()
		{
			// Runs once, before first use of the type, so Instance is never null.
			m_Instance = new gp_schemaDefaults_SelectAllDataAdapter();
		}

        public static gp_schemaDefaults_SelectAllDataAdapter Instance
        {
            get { return m_Instance; }
        }
	}
}

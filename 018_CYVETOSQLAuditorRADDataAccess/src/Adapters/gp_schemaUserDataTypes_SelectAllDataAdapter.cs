/*
 * Gives shared access to one gp_schemaUserDataTypes_SelectAllDataAdapter through Instance. The
 * public constructors still allow further instances, for example one bound to a connection.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	public class gp_schemaUserDataTypes_SelectAllDataAdapter : Base.gp_schemaUserDataTypes_SelectAllDataAdapterBase
	{
		public gp_schemaUserDataTypes_SelectAllDataAdapter(global::RAD.AppFramework.Data.DatabaseConnection dbconnection) : base(dbconnection)
		{
		}

		private static gp_schemaUserDataTypes_SelectAllDataAdapter m_Instance;

		public static gp_schemaUserDataTypes_SelectAllDataAdapter Instance
		{
			get
			{
				return m_Instance;
			}
		}

		public gp_schemaUserDataTypes_SelectAllDataAdapter()
		{
		}

		/// <summary>
		/// Uses the parameterless constructor, so the shared instance only runs InitClass and gets
		/// no connection here.
		/// </summary>
		static gp_schemaUserDataTypes_SelectAllDataAdapter()
		{
			m_Instance = new gp_schemaUserDataTypes_SelectAllDataAdapter();
		}
	}
}

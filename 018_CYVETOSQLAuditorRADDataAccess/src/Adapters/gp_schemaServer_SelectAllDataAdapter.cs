/*
 * Gives shared access to one gp_schemaServer_SelectAllDataAdapter through Instance, while its
 * public constructors still let callers create more instances, for example one bound to a given
 * connection.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	public class gp_schemaServer_SelectAllDataAdapter : Base.gp_schemaServer_SelectAllDataAdapterBase
	{
		public gp_schemaServer_SelectAllDataAdapter(global::RAD.AppFramework.Data.DatabaseConnection dbconnection) : base(dbconnection)
		{
		}

		private static gp_schemaServer_SelectAllDataAdapter m_Instance;

		public static gp_schemaServer_SelectAllDataAdapter Instance
		{
			get
			{
				return m_Instance;
			}
		}

		public gp_schemaServer_SelectAllDataAdapter()
		{
		}

		/// <summary>
		/// Runs before Instance is first read, creating the shared object without a connection
		/// argument.
		/// </summary>
		static gp_schemaServer_SelectAllDataAdapter()
		{
			m_Instance = new gp_schemaServer_SelectAllDataAdapter();
		}
	}
}

/*
 * Gives shared access to one gp_schemaViews_SelectAllDataAdapter through Instance. The public
 * constructors still allow other instances, for example one bound to a connection.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	public class gp_schemaViews_SelectAllDataAdapter : Base.gp_schemaViews_SelectAllDataAdapterBase
	{
		public gp_schemaViews_SelectAllDataAdapter(global::RAD.AppFramework.Data.DatabaseConnection dbconnection) : base(dbconnection)
		{
		}

		private static gp_schemaViews_SelectAllDataAdapter m_Instance;

		public static gp_schemaViews_SelectAllDataAdapter Instance
		{
			get
			{
				return m_Instance;
			}
		}

		public gp_schemaViews_SelectAllDataAdapter()
		{
		}

		/// <summary>
		/// Uses the parameterless constructor, so only InitClass runs and no connection is attached
		/// here.
		/// </summary>
		static gp_schemaViews_SelectAllDataAdapter()
		{
			m_Instance = new gp_schemaViews_SelectAllDataAdapter();
		}
	}
}

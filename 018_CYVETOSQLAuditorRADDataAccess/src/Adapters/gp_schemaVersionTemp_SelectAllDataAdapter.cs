/*
 * Gives shared access to one gp_schemaVersionTemp_SelectAllDataAdapter through Instance, and its
 * public constructors still allow separate instances, such as one bound to a given connection.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	public class gp_schemaVersionTemp_SelectAllDataAdapter : Base.gp_schemaVersionTemp_SelectAllDataAdapterBase
	{
		public gp_schemaVersionTemp_SelectAllDataAdapter(global::RAD.AppFramework.Data.DatabaseConnection dbconnection) : base(dbconnection)
		{
		}

		private static gp_schemaVersionTemp_SelectAllDataAdapter m_Instance;

		public static gp_schemaVersionTemp_SelectAllDataAdapter Instance
		{
			get
			{
				return m_Instance;
			}
		}

		public gp_schemaVersionTemp_SelectAllDataAdapter()
		{
		}

		/// <summary>
		/// Runs before Instance is first read and fills it without passing a connection.
		/// </summary>
		static gp_schemaVersionTemp_SelectAllDataAdapter()
		{
			m_Instance = new gp_schemaVersionTemp_SelectAllDataAdapter();
		}
	}
}

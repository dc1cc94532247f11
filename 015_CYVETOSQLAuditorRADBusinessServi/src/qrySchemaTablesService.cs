/*
 * Offers one shared instance, built by the static constructor, alongside public constructors for
 * separate instances. Building it opens a connection once per type.
 */
using RAD.AppFramework.Data;

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
	public partial class qrySchemaTablesService : Base.qrySchemaTablesServiceBase
	{
		private static qrySchemaTablesService m_Instance;
		/// <summary>
		/// Runs once, before first use of the type. If the default constructor throws, the type
		/// fails to initialise.
		/// </summary>
		static qrySchemaTablesService()
		{
			m_Instance = new qrySchemaTablesService();
		}

		public qrySchemaTablesService() : base()
		{
		}

		public qrySchemaTablesService(DatabaseConnection connection) : base(connection)
		{
		}

		public static qrySchemaTablesService Instance
		{
			get
			{
				return m_Instance;
			}
		}
	}
}

/*
 * Adds a process-wide shared instance to the schema tables service. The static constructor builds
 * it once with the parameterless constructor, so it runs on its own factory-made connection. The
 * public constructors still let callers make separate instances, including ones bound to their own
 * connection.
 */
using RAD.AppFramework;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.Data;
using CYVETO.SQLAuditor.RAD.DataAccess;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;
using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.BusinessService.Base;

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
	public partial class schemaTablesService : schemaTablesServiceBase
	{
		/// <summary>
		/// Set by the static constructor; all callers of Instance share this one object and its
		/// DbConnection.
		/// </summary>
		private static schemaTablesService m_Instance;
		public schemaTablesService() : base()
		{
		}
		
		public schemaTablesService(DatabaseConnection connection) : base(connection)
		{
		}

		static schemaTablesService()
		{
			m_Instance = new schemaTablesService();
		}

		/// <summary>
		/// Returns the shared object rather than making a new one on each read.
		/// </summary>
		public static schemaTablesService Instance
		{
			get 
			{ 
				return m_Instance;
			}
		}
		
	}
}

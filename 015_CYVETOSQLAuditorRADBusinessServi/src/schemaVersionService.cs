/*
 * Gives the schema version service one shared instance. The static constructor creates it once
 * through the parameterless constructor, so it holds its own factory-made connection. Callers who
 * need a different connection can still use the public constructor that takes a
 * DatabaseConnection.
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
	public partial class schemaVersionService : schemaVersionServiceBase
	{
		/// <summary>
		/// Assigned by the static constructor, so every caller of Instance gets the same object and
		/// the same DbConnection.
		/// </summary>
		private static schemaVersionService m_Instance;
		public schemaVersionService() : base()
		{
		}
		
		public schemaVersionService(DatabaseConnection connection) : base(connection)
		{
		}

		static schemaVersionService()
		{
			m_Instance = new schemaVersionService();
		}

		/// <summary>
		/// Returns that one shared object on every read.
		/// </summary>
		public static schemaVersionService Instance
		{
			get 
			{ 
				return m_Instance;
			}
		}
		
	}
}

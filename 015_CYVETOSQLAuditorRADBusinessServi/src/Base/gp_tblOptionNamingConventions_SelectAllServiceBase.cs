/*
 * Gives the service a data adapter bound to one database connection. The default constructor opens
 * a new connection through the factory. The other constructor takes a caller's connection and any
 * transaction on it, so the adapter's commands run in that transaction.
 */
using RAD.AppFramework;
using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;

namespace CYVETO.SQLAuditor.RAD.BusinessService.Base
{
	public abstract partial class gp_tblOptionNamingConventions_SelectAllServiceBase : BusinessServiceObject
	{
		protected gp_tblOptionNamingConventions_SelectAllDataAdapter m_gp_tblOptionNamingConventions_SelectAllAdapter;

		public gp_tblOptionNamingConventions_SelectAllServiceBase()
		{
			// With its own new connection, this service shares no transaction with other services.
			DbConnection = new DatabaseConnection(this.DataObjectFactory.CreateConnection());
			m_gp_tblOptionNamingConventions_SelectAllAdapter = new gp_tblOptionNamingConventions_SelectAllDataAdapter(DbConnection);
		}

		public gp_tblOptionNamingConventions_SelectAllServiceBase(DatabaseConnection connection)
		{
			// The caller's connection is adopted before the adapter is built on the same
			// connection.
			this.UseConnectionAndTransaction(connection);
			m_gp_tblOptionNamingConventions_SelectAllAdapter = new gp_tblOptionNamingConventions_SelectAllDataAdapter(connection);
		}

		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}
	}
}

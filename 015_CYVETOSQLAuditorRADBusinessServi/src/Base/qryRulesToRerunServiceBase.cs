/*
 * Pairs a qryRulesToRerun adapter with a database connection. The connection is either opened here
 * through the factory or supplied by a caller so that the work joins the caller's transaction.
 */
using RAD.AppFramework;
using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;

namespace CYVETO.SQLAuditor.RAD.BusinessService.Base
{
	public abstract partial class qryRulesToRerunServiceBase : BusinessServiceObject
	{
		protected qryRulesToRerunDataAdapter m_qryRulesToRerunAdapter;

		public qryRulesToRerunServiceBase()
		{
			DbConnection = new DatabaseConnection(this.DataObjectFactory.CreateConnection());
			m_qryRulesToRerunAdapter = new qryRulesToRerunDataAdapter(DbConnection);
		}

		public qryRulesToRerunServiceBase(DatabaseConnection connection)
		{
			// Adopting the caller's connection first keeps the service and the adapter on one
			// connection and transaction.
			this.UseConnectionAndTransaction(connection);
			m_qryRulesToRerunAdapter = new qryRulesToRerunDataAdapter(connection);
		}

		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}
	}
}

/*
 * Binds a qrySchemaRelationColumnListReferenced adapter to a database connection. The default
 * constructor opens a private connection through the factory. The second constructor reuses a
 * caller's connection and its transaction, so the adapter's commands commit or roll back with the
 * caller's work.
 */
using RAD.AppFramework;
using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;

namespace CYVETO.SQLAuditor.RAD.BusinessService.Base
{
	public abstract partial class qrySchemaRelationColumnListReferencedServiceBase : BusinessServiceObject
	{
		protected qrySchemaRelationColumnListReferencedDataAdapter m_qrySchemaRelationColumnListReferencedAdapter;

		public qrySchemaRelationColumnListReferencedServiceBase()
		{
			DbConnection = new DatabaseConnection(this.DataObjectFactory.CreateConnection());
			m_qrySchemaRelationColumnListReferencedAdapter = new qrySchemaRelationColumnListReferencedDataAdapter(DbConnection);
		}

		public qrySchemaRelationColumnListReferencedServiceBase(DatabaseConnection connection)
		{
			this.UseConnectionAndTransaction(connection);
			m_qrySchemaRelationColumnListReferencedAdapter = new qrySchemaRelationColumnListReferencedDataAdapter(connection);
		}

		/// <summary>
		/// Returns the same CommonFactory factory that each service in this set uses to build
		/// connections.
		/// </summary>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}
	}
}

using System.Data;
using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.Data;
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

		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}

		public virtual int UpdateDataSet(qrySchemaRelationColumnListReferencedDataSet dataSetUpdate)
		{
			m_qrySchemaRelationColumnListReferencedAdapter.UseConnectionAndTransaction(DbConnection);
			return m_qrySchemaRelationColumnListReferencedAdapter.Update(dataSetUpdate);
		}

		public virtual int GetAll(qrySchemaRelationColumnListReferencedDataSet dataSetFill)
		{
			m_qrySchemaRelationColumnListReferencedAdapter.UseConnectionAndTransaction(DbConnection);
			return m_qrySchemaRelationColumnListReferencedAdapter.Fill(dataSetFill);
		}

		public virtual int GetByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			m_qrySchemaRelationColumnListReferencedAdapter.UseConnectionAndTransaction(DbConnection);
			return m_qrySchemaRelationColumnListReferencedAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
	}
}

using System.Data;
using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.Data;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;

namespace CYVETO.SQLAuditor.RAD.BusinessService.Base
{
	public abstract partial class gp_tblOptionNamingConventions_SelectAllServiceBase : BusinessServiceObject
	{
		protected gp_tblOptionNamingConventions_SelectAllDataAdapter m_gp_tblOptionNamingConventions_SelectAllAdapter;

		public gp_tblOptionNamingConventions_SelectAllServiceBase()
		{
			DbConnection = new DatabaseConnection(this.DataObjectFactory.CreateConnection());
			m_gp_tblOptionNamingConventions_SelectAllAdapter = new gp_tblOptionNamingConventions_SelectAllDataAdapter(DbConnection);
		}

		public gp_tblOptionNamingConventions_SelectAllServiceBase(DatabaseConnection connection)
		{
			this.UseConnectionAndTransaction(connection);
			m_gp_tblOptionNamingConventions_SelectAllAdapter = new gp_tblOptionNamingConventions_SelectAllDataAdapter(connection);
		}

		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}

		public virtual int UpdateDataSet(gp_tblOptionNamingConventions_SelectAllDataSet dataSetUpdate)
		{
			m_gp_tblOptionNamingConventions_SelectAllAdapter.UseConnectionAndTransaction(DbConnection);
			return m_gp_tblOptionNamingConventions_SelectAllAdapter.Update(dataSetUpdate);
		}

		public virtual int GetAll(gp_tblOptionNamingConventions_SelectAllDataSet dataSetFill)
		{
			m_gp_tblOptionNamingConventions_SelectAllAdapter.UseConnectionAndTransaction(DbConnection);
			return m_gp_tblOptionNamingConventions_SelectAllAdapter.Fill(dataSetFill);
		}

		public virtual int GetByPrefixID(gp_tblOptionNamingConventions_SelectAllDataSet dataSetFill, string PrefixID)
		{
			m_gp_tblOptionNamingConventions_SelectAllAdapter.UseConnectionAndTransaction(DbConnection);
			return m_gp_tblOptionNamingConventions_SelectAllAdapter.FillByPrefixID(dataSetFill, PrefixID);
		}

		public virtual int GetByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			m_gp_tblOptionNamingConventions_SelectAllAdapter.UseConnectionAndTransaction(DbConnection);
			return m_gp_tblOptionNamingConventions_SelectAllAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
	}
}

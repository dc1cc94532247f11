/*
 * Gives callers tblRuleCategory data through a tblRuleCategoryDataAdapter owned by the service.
 * Every method re-binds and then delegates: it points the adapter at this.DbConnection and returns
 * the int the adapter reports. The connection comes either from DataObjectFactory or from the
 * caller, depending on which constructor was used.
 */
using System.Data;
using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Data;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.BusinessService;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;

namespace CYVETO.SQLAuditor.RAD.BusinessService.Base
{
	public abstract partial class tblRuleCategoryServiceBase : BusinessServiceObject
	{
		protected tblRuleCategoryDataAdapter m_tblRuleCategoryAdapter;
		#region Constructors
		public tblRuleCategoryServiceBase() 
		{
			this.DbConnection = new DatabaseConnection(this.DataObjectFactory.CreateConnection());
			this.m_tblRuleCategoryAdapter = new tblRuleCategoryDataAdapter(this.DbConnection);
		}
		public tblRuleCategoryServiceBase(DatabaseConnection connection)
		{
			this.UseConnectionAndTransaction(connection);
			this.m_tblRuleCategoryAdapter = new tblRuleCategoryDataAdapter(connection);
		}
		#endregion

		#region CreateDataObjectFactory
		/// <summary>
		/// Overriding the base hook makes the factory come from CommonFactory, the same source the
		/// other service bases here use.
		/// </summary>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}
		#endregion
		
		#region CRUD methods
		public virtual int UpdateDataSet(tblRuleCategoryDataSet dataSetUpdate)
		{
			// The re-bind comes first so the Update writes on the service's present connection and
			// transaction.
			this.m_tblRuleCategoryAdapter.UseConnectionAndTransaction(this.DbConnection);
			return this.m_tblRuleCategoryAdapter.Update(dataSetUpdate);
		}
	
		public virtual int GetAll(tblRuleCategoryDataSet dataSetFill)
		{
			this.m_tblRuleCategoryAdapter.UseConnectionAndTransaction(this.DbConnection);
			return this.m_tblRuleCategoryAdapter.Fill(dataSetFill);
		}
	
		/// <summary>
		/// CategoryID goes through unchanged to FillByCategoryID, after the re-bind that every
		/// method here performs.
		/// </summary>
		public virtual int GetByCategoryID(tblRuleCategoryDataSet dataSetFill, int CategoryID)
		{
			this.m_tblRuleCategoryAdapter.UseConnectionAndTransaction(this.DbConnection);
			return this.m_tblRuleCategoryAdapter.FillByCategoryID(dataSetFill, CategoryID);
		}
		#endregion
	
		#region Query methods
		
		public virtual int GetByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			this.m_tblRuleCategoryAdapter.UseConnectionAndTransaction(this.DbConnection);
			return this.m_tblRuleCategoryAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
		#endregion
	}
}

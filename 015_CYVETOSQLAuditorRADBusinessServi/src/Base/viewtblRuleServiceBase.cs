using System.Data;

using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;

using CYVETO.SQLAuditor.RAD.Data;

using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;

namespace CYVETO.SQLAuditor.RAD.BusinessService.Base
{
	////<regionDescription>Base class that contains definitions of methods that represent business service operations.</regionDescription>
	public abstract partial class viewtblRuleServiceBase : BusinessServiceObject
	{
		protected CYVETO.SQLAuditor.RAD.DataAccess.Adapters.viewtblRuleDataAdapter m_viewtblRuleAdapter;

		////<regionDescription>Constructs instance with new connection and creates a new adapter with that connection.</regionDescription>
		public viewtblRuleServiceBase() : base()
		{
			// Opens a connection owned by this service object alone.
			DbConnection = new DatabaseConnection(DataObjectFactory.CreateConnection());
			// Starts the adapter on that same connection.
			m_viewtblRuleAdapter = new CYVETO.SQLAuditor.RAD.DataAccess.Adapters.viewtblRuleDataAdapter(DbConnection);
		}

		////<regionDescription>Constructs instance with specified connection and creates a new adapter with that connection.</regionDescription>
		public viewtblRuleServiceBase(DatabaseConnection connection) : base()
		{
			// Shares the caller's connection and transaction so work can be combined.
			UseConnectionAndTransaction(connection);
			m_viewtblRuleAdapter = new CYVETO.SQLAuditor.RAD.DataAccess.Adapters.viewtblRuleDataAdapter(connection);
		}

		/// <summary>
		/// All service bases use the common factory, so connection creation is uniform.
		/// </summary>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}

		////<regionDescription>Updates the Data Source for viewtblRule with a dataset containing insert changes, update changes, and delete changes.</regionDescription>
		 public virtual int UpdateDataSet(CYVETO.SQLAuditor.RAD.Data.viewtblRuleDataSet dataSetUpdate)
		{
			// Rebinding before each call keeps the adapter on the service's current connection and
			// transaction.
			m_viewtblRuleAdapter.UseConnectionAndTransaction(DbConnection);
			return m_viewtblRuleAdapter.Update(dataSetUpdate);
		}

		////<regionDescription>Fills a viewtblRuleDataSet with a collection of all the objects of type viewtblRule.</regionDescription>
		 public virtual int GetAll(CYVETO.SQLAuditor.RAD.Data.viewtblRuleDataSet dataSetFill)
		{

			// Rebinds first so the read takes part in any open transaction.
			m_viewtblRuleAdapter.UseConnectionAndTransaction(DbConnection);
			return m_viewtblRuleAdapter.Fill(dataSetFill);
		}

		 /// <summary>
		 /// RuleID is a string here, so matching uses text values, not numbers.
		 /// </summary>
		 public virtual int GetByRuleID(CYVETO.SQLAuditor.RAD.Data.viewtblRuleDataSet dataSetFill, string RuleID)
		{
			m_viewtblRuleAdapter.UseConnectionAndTransaction(DbConnection);
			return m_viewtblRuleAdapter.FillByRuleID(dataSetFill, RuleID);
		}

		 /// <summary>
		 /// Runs the query definition on the current connection.
		 /// </summary>
		 public virtual int GetByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			m_viewtblRuleAdapter.UseConnectionAndTransaction(DbConnection);
			return m_viewtblRuleAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
	}
}

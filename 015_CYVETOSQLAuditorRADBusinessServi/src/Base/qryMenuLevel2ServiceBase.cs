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
	public abstract partial class qryMenuLevel2ServiceBase : BusinessServiceObject
	{
		protected CYVETO.SQLAuditor.RAD.DataAccess.Adapters.qryMenuLevel2DataAdapter m_qryMenuLevel2Adapter;

		////<regionDescription>Constructs instance with new connection and creates a new adapter with that connection.</regionDescription>
		public qryMenuLevel2ServiceBase() : base()
		{
			// Opens a connection private to this service object. The adapter below is bound to it.
			DbConnection = new DatabaseConnection(DataObjectFactory.CreateConnection());
			// The adapter is created on the service's connection, so service and adapter never
			// start on different connections.
			m_qryMenuLevel2Adapter = new CYVETO.SQLAuditor.RAD.DataAccess.Adapters.qryMenuLevel2DataAdapter(DbConnection);
		}

		////<regionDescription>Constructs instance with specified connection and creates a new adapter with that connection.</regionDescription>
		public qryMenuLevel2ServiceBase(DatabaseConnection connection) : base()
		{
			// Joins the caller's connection and transaction instead of creating a connection.
			UseConnectionAndTransaction(connection);
			m_qryMenuLevel2Adapter = new CYVETO.SQLAuditor.RAD.DataAccess.Adapters.qryMenuLevel2DataAdapter(connection);
		}

		/// <summary>
		/// The same common factory is used by every service base here, so connection creation stays
		/// consistent.
		/// </summary>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}

		////<regionDescription>Updates the Data Source for qryMenuLevel2 with a dataset containing insert changes, update changes, and delete changes.</regionDescription>
		 public virtual int UpdateDataSet(CYVETO.SQLAuditor.RAD.Data.qryMenuLevel2DataSet dataSetUpdate)
		{
			// Rebinding on every call keeps the adapter on the service's current connection and
			// transaction.
			m_qryMenuLevel2Adapter.UseConnectionAndTransaction(DbConnection);
			return m_qryMenuLevel2Adapter.Update(dataSetUpdate);
		}

		////<regionDescription>Fills a qryMenuLevel2DataSet with a collection of all the objects of type qryMenuLevel2.</regionDescription>
		 public virtual int GetAll(CYVETO.SQLAuditor.RAD.Data.qryMenuLevel2DataSet dataSetFill)
		{

			// The rebind happens before the fill, so the read takes part in any open transaction.
			m_qryMenuLevel2Adapter.UseConnectionAndTransaction(DbConnection);
			return m_qryMenuLevel2Adapter.Fill(dataSetFill);
		}

		 /// <summary>
		 /// Fills only the rows for the given MenuID, using the current connection and transaction.
		 /// </summary>
		 public virtual int GetByMenuID(CYVETO.SQLAuditor.RAD.Data.qryMenuLevel2DataSet dataSetFill, int MenuID)
		{
			m_qryMenuLevel2Adapter.UseConnectionAndTransaction(DbConnection);
			return m_qryMenuLevel2Adapter.FillByMenuID(dataSetFill, MenuID);
		}

		 /// <summary>
		 /// Runs the query definition through the adapter on the service's connection.
		 /// </summary>
		 public virtual int GetByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			m_qryMenuLevel2Adapter.UseConnectionAndTransaction(DbConnection);
			return m_qryMenuLevel2Adapter.FillByQuery(dataSetFill, queryDefinition);
		}
	}
}

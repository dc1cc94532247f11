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
	public abstract partial class qrySchemaTablesToRemoveInUnregisteredVersionServiceBase : BusinessServiceObject
	{
		protected CYVETO.SQLAuditor.RAD.DataAccess.Adapters.qrySchemaTablesToRemoveInUnregisteredVersionDataAdapter m_qrySchemaTablesToRemoveInUnregisteredVersionAdapter;

		////<regionDescription>Constructs instance with new connection and creates a new adapter with that connection.</regionDescription>
		public qrySchemaTablesToRemoveInUnregisteredVersionServiceBase() : base()
		{
			// The parameterless path gets a new connection from the data object factory. A shared
			// Instance never shares a connection with another service type.
			DbConnection = new DatabaseConnection(DataObjectFactory.CreateConnection());
			// The adapter starts on the same connection as the service, so work is bound to it
			// even before any method runs.
			m_qrySchemaTablesToRemoveInUnregisteredVersionAdapter = new CYVETO.SQLAuditor.RAD.DataAccess.Adapters.qrySchemaTablesToRemoveInUnregisteredVersionDataAdapter(DbConnection);
		}

		////<regionDescription>Constructs instance with specified connection and creates a new adapter with that connection.</regionDescription>
		public qrySchemaTablesToRemoveInUnregisteredVersionServiceBase(DatabaseConnection connection) : base()
		{
			// The service adopts the given connection and its current transaction rather than
			// opening a new one.
			UseConnectionAndTransaction(connection);
			// The adapter gets the connection as passed. Each method rebinds it to DbConnection
			// before use.
			m_qrySchemaTablesToRemoveInUnregisteredVersionAdapter = new CYVETO.SQLAuditor.RAD.DataAccess.Adapters.qrySchemaTablesToRemoveInUnregisteredVersionDataAdapter(connection);
		}

		/// <summary>
		/// Every service base returns the same common factory, so all services create connections
		/// the same way.
		/// </summary>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}

		////<regionDescription>Updates the Data Source for qrySchemaTablesToRemoveInUnregisteredVersion with a dataset containing insert changes, update changes, and delete changes.</regionDescription>
		 public virtual int UpdateDataSet(CYVETO.SQLAuditor.RAD.Data.qrySchemaTablesToRemoveInUnregisteredVersionDataSet dataSetUpdate)
		{
			// Rebinding before each call makes the adapter follow whatever connection and
			// transaction the service holds now, even if it changed after construction.
			m_qrySchemaTablesToRemoveInUnregisteredVersionAdapter.UseConnectionAndTransaction(DbConnection);
			// Writes the inserted, updated and deleted rows in the data set and returns the
			// adapter's result.
			return m_qrySchemaTablesToRemoveInUnregisteredVersionAdapter.Update(dataSetUpdate);
		}

		////<regionDescription>Fills a qrySchemaTablesToRemoveInUnregisteredVersionDataSet with a collection of all the objects of type qrySchemaTablesToRemoveInUnregisteredVersion.</regionDescription>
		 public virtual int GetAll(CYVETO.SQLAuditor.RAD.Data.qrySchemaTablesToRemoveInUnregisteredVersionDataSet dataSetFill)
		{

			// Rebinds first so the read runs inside the service's current transaction and sees its
			// uncommitted writes.
			m_qrySchemaTablesToRemoveInUnregisteredVersionAdapter.UseConnectionAndTransaction(DbConnection);
			return m_qrySchemaTablesToRemoveInUnregisteredVersionAdapter.Fill(dataSetFill);
		}

		 /// <summary>
		 /// Fills any data set with the rows selected by the query definition, on the service's
		 /// current connection.
		 /// </summary>
		 public virtual int GetByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			m_qrySchemaTablesToRemoveInUnregisteredVersionAdapter.UseConnectionAndTransaction(DbConnection);
			return m_qrySchemaTablesToRemoveInUnregisteredVersionAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
	}
}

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
	public abstract partial class schemaStoredProceduresServiceBase : BusinessServiceObject
	{
		protected CYVETO.SQLAuditor.RAD.DataAccess.Adapters.schemaStoredProceduresDataAdapter m_schemaStoredProceduresAdapter;

		////<regionDescription>Constructs instance with new connection and creates a new adapter with that connection.</regionDescription>
		public schemaStoredProceduresServiceBase() : base()
		{
			// The parameterless form opens a connection owned only by this service object.
			DbConnection = new DatabaseConnection(DataObjectFactory.CreateConnection());
			// The adapter is bound to that same connection from the start.
			m_schemaStoredProceduresAdapter = new CYVETO.SQLAuditor.RAD.DataAccess.Adapters.schemaStoredProceduresDataAdapter(DbConnection);
		}

		////<regionDescription>Constructs instance with specified connection and creates a new adapter with that connection.</regionDescription>
		public schemaStoredProceduresServiceBase(DatabaseConnection connection) : base()
		{
			// Takes over the caller's connection and current transaction. It does not open its
			// own.
			UseConnectionAndTransaction(connection);
			m_schemaStoredProceduresAdapter = new CYVETO.SQLAuditor.RAD.DataAccess.Adapters.schemaStoredProceduresDataAdapter(connection);
		}

		/// <summary>
		/// Every service base here returns the common factory, so connections are created the same
		/// way.
		/// </summary>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}

		////<regionDescription>Updates the Data Source for schemaStoredProcedures with a dataset containing insert changes, update changes, and delete changes.</regionDescription>
		 public virtual int UpdateDataSet(CYVETO.SQLAuditor.RAD.Data.schemaStoredProceduresDataSet dataSetUpdate)
		{
			// Rebinding before each call keeps the adapter on the service's current connection and
			// transaction, even if they changed after construction.
			m_schemaStoredProceduresAdapter.UseConnectionAndTransaction(DbConnection);
			return m_schemaStoredProceduresAdapter.Update(dataSetUpdate);
		}

		////<regionDescription>Fills a schemaStoredProceduresDataSet with a collection of all the objects of type schemaStoredProcedures.</regionDescription>
		 public virtual int GetAll(CYVETO.SQLAuditor.RAD.Data.schemaStoredProceduresDataSet dataSetFill)
		{

			// The read goes through the service's connection, so it sees changes made in the open
			// transaction.
			m_schemaStoredProceduresAdapter.UseConnectionAndTransaction(DbConnection);
			return m_schemaStoredProceduresAdapter.Fill(dataSetFill);
		}

		 /// <summary>
		 /// Fills only the rows matching the given ID, on the current connection.
		 /// </summary>
		 public virtual int GetByID(CYVETO.SQLAuditor.RAD.Data.schemaStoredProceduresDataSet dataSetFill, int ID)
		{
			m_schemaStoredProceduresAdapter.UseConnectionAndTransaction(DbConnection);
			return m_schemaStoredProceduresAdapter.FillByID(dataSetFill, ID);
		}

		 /// <summary>
		 /// Fills the given data set from the query definition through the bound adapter.
		 /// </summary>
		 public virtual int GetByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			m_schemaStoredProceduresAdapter.UseConnectionAndTransaction(DbConnection);
			return m_schemaStoredProceduresAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
	}
}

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
	public abstract partial class schemaServerServiceBase : BusinessServiceObject
	{
		protected CYVETO.SQLAuditor.RAD.DataAccess.Adapters.schemaServerDataAdapter m_schemaServerAdapter;

		////<regionDescription>Constructs instance with new connection and creates a new adapter with that connection.</regionDescription>
		public schemaServerServiceBase() : base()
		{
			// Opens a connection owned by this service object alone.
			DbConnection = new DatabaseConnection(DataObjectFactory.CreateConnection());
			// The adapter starts on the service's connection, so the two begin in step.
			m_schemaServerAdapter = new CYVETO.SQLAuditor.RAD.DataAccess.Adapters.schemaServerDataAdapter(DbConnection);
		}

		////<regionDescription>Constructs instance with specified connection and creates a new adapter with that connection.</regionDescription>
		public schemaServerServiceBase(DatabaseConnection connection) : base()
		{
			// Uses the caller's connection and transaction, so it can share their unit of work.
			UseConnectionAndTransaction(connection);
			m_schemaServerAdapter = new CYVETO.SQLAuditor.RAD.DataAccess.Adapters.schemaServerDataAdapter(connection);
		}

		/// <summary>
		/// The common factory decides how connections are made, the same for every service.
		/// </summary>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}

		////<regionDescription>Updates the Data Source for schemaServer with a dataset containing insert changes, update changes, and delete changes.</regionDescription>
		 public virtual int UpdateDataSet(CYVETO.SQLAuditor.RAD.Data.schemaServerDataSet dataSetUpdate)
		{
			// Rebinding before each write keeps the adapter on the service's current connection
			// and transaction.
			m_schemaServerAdapter.UseConnectionAndTransaction(DbConnection);
			return m_schemaServerAdapter.Update(dataSetUpdate);
		}

		////<regionDescription>Fills a schemaServerDataSet with a collection of all the objects of type schemaServer.</regionDescription>
		 public virtual int GetAll(CYVETO.SQLAuditor.RAD.Data.schemaServerDataSet dataSetFill)
		{

			// Rebinds first so the fill runs within any open transaction.
			m_schemaServerAdapter.UseConnectionAndTransaction(DbConnection);
			return m_schemaServerAdapter.Fill(dataSetFill);
		}

		 /// <summary>
		 /// Fills only the rows for the given ServerName on the current connection.
		 /// </summary>
		 public virtual int GetByServerName(CYVETO.SQLAuditor.RAD.Data.schemaServerDataSet dataSetFill, string ServerName)
		{
			m_schemaServerAdapter.UseConnectionAndTransaction(DbConnection);
			return m_schemaServerAdapter.FillByServerName(dataSetFill, ServerName);
		}

		 /// <summary>
		 /// Runs an arbitrary query definition through the bound adapter.
		 /// </summary>
		 public virtual int GetByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			m_schemaServerAdapter.UseConnectionAndTransaction(DbConnection);
			return m_schemaServerAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
	}
}

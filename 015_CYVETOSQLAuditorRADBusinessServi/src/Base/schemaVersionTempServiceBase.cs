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
	public abstract partial class schemaVersionTempServiceBase : BusinessServiceObject
	{
		protected CYVETO.SQLAuditor.RAD.DataAccess.Adapters.schemaVersionTempDataAdapter m_schemaVersionTempAdapter;

		////<regionDescription>Constructs instance with new connection and creates a new adapter with that connection.</regionDescription>
		public schemaVersionTempServiceBase() : base()
		{
			// Opens a connection used only by this service object.
			DbConnection = new DatabaseConnection(DataObjectFactory.CreateConnection());
			// The adapter starts on the service's connection.
			m_schemaVersionTempAdapter = new CYVETO.SQLAuditor.RAD.DataAccess.Adapters.schemaVersionTempDataAdapter(DbConnection);
		}

		////<regionDescription>Constructs instance with specified connection and creates a new adapter with that connection.</regionDescription>
		public schemaVersionTempServiceBase(DatabaseConnection connection) : base()
		{
			// Adopts the caller's connection and current transaction instead of opening one.
			UseConnectionAndTransaction(connection);
			m_schemaVersionTempAdapter = new CYVETO.SQLAuditor.RAD.DataAccess.Adapters.schemaVersionTempDataAdapter(connection);
		}

		/// <summary>
		/// Every service base shares the common factory, so connections are made the same way.
		/// </summary>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}

		////<regionDescription>Updates the Data Source for schemaVersionTemp with a dataset containing insert changes, update changes, and delete changes.</regionDescription>
		 public virtual int UpdateDataSet(CYVETO.SQLAuditor.RAD.Data.schemaVersionTempDataSet dataSetUpdate)
		{
			// Rebinds before every write so changes go through the service's current connection
			// and transaction.
			m_schemaVersionTempAdapter.UseConnectionAndTransaction(DbConnection);
			return m_schemaVersionTempAdapter.Update(dataSetUpdate);
		}

		////<regionDescription>Fills a schemaVersionTempDataSet with a collection of all the objects of type schemaVersionTemp.</regionDescription>
		 public virtual int GetAll(CYVETO.SQLAuditor.RAD.Data.schemaVersionTempDataSet dataSetFill)
		{

			// Rebinds first so the read sees changes made in the open transaction.
			m_schemaVersionTempAdapter.UseConnectionAndTransaction(DbConnection);
			return m_schemaVersionTempAdapter.Fill(dataSetFill);
		}

		 /// <summary>
		 /// Filters on both values together: rows must match id and schema_ver.
		 /// </summary>
		 public virtual int GetByidAndschema_ver(CYVETO.SQLAuditor.RAD.Data.schemaVersionTempDataSet dataSetFill, int id, int schema_ver)
		{
			m_schemaVersionTempAdapter.UseConnectionAndTransaction(DbConnection);
			return m_schemaVersionTempAdapter.FillByidAndschema_ver(dataSetFill, id, schema_ver);
		}

		 /// <summary>
		 /// Fills any data set from the query definition on the current connection.
		 /// </summary>
		 public virtual int GetByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			m_schemaVersionTempAdapter.UseConnectionAndTransaction(DbConnection);
			return m_schemaVersionTempAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
	}
}

#pragma warning disable 1591

namespace CYVETO.SQLAuditor.RAD.BusinessService.Base
{
	
	
	/// <summary>
	/// The base class for <see cref="qrySchemaColumnsClusteredIndexCandidatesService"/> that
	/// represents the Service object for the business entity qrySchemaColumnsClusteredIndexCandidates.
	/// </summary>
	public abstract partial class qrySchemaColumnsClusteredIndexCandidatesServiceBase : global::RAD.AppFramework.BusinessServiceObject
	{
		protected CYVETO.SQLAuditor.RAD.DataAccess.Adapters.qrySchemaColumnsClusteredIndexCandidatesDataAdapter m_qrySchemaColumnsClusteredIndexCandidatesAdapter;
		public qrySchemaColumnsClusteredIndexCandidatesServiceBase() : base()
		{
			// With no connection supplied, the service creates one from its data object factory
			// and gives the adapter that same connection.
			DbConnection = new global::RAD.AppFramework.Data.DatabaseConnection(DataObjectFactory.CreateConnection());
			m_qrySchemaColumnsClusteredIndexCandidatesAdapter = new CYVETO.SQLAuditor.RAD.DataAccess.Adapters.qrySchemaColumnsClusteredIndexCandidatesDataAdapter(DbConnection);
		}

		public qrySchemaColumnsClusteredIndexCandidatesServiceBase(global::RAD.AppFramework.Data.DatabaseConnection connection) : base()
		{
			// Uses the caller's connection and transaction, so this service takes part in the
			// caller's unit of work and commits or rolls back with it.
			UseConnectionAndTransaction(connection);
			m_qrySchemaColumnsClusteredIndexCandidatesAdapter = new CYVETO.SQLAuditor.RAD.DataAccess.Adapters.qrySchemaColumnsClusteredIndexCandidatesDataAdapter(connection);
		}

		protected override global::RAD.AppFramework.Data.DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CYVETO.SQLAuditor.RAD.Common.CommonFactory.CreateDataObjectFactory();
		}

		/// <summary>
		/// Store any changes in the dataset to the database
		/// </summary>
		public virtual int UpdateDataSet(CYVETO.SQLAuditor.RAD.Data.qrySchemaColumnsClusteredIndexCandidatesDataSet dataSetUpdate)
		{
			// Each call rebinds the adapter to the current DbConnection, so a connection or
			// transaction set after construction is still used for the write.
			m_qrySchemaColumnsClusteredIndexCandidatesAdapter.UseConnectionAndTransaction(DbConnection);
			return m_qrySchemaColumnsClusteredIndexCandidatesAdapter.Update(dataSetUpdate);
		}

		/// <summary>
		/// Retrieve all records from qrySchemaColumnsClusteredIndexCandidates table and fill them in the qrySchemaColumnsClusteredIndexCandidatesDataSet dataset
		/// </summary> 
		public virtual int GetAll(CYVETO.SQLAuditor.RAD.Data.qrySchemaColumnsClusteredIndexCandidatesDataSet dataSetFill)
		{
			m_qrySchemaColumnsClusteredIndexCandidatesAdapter.UseConnectionAndTransaction(DbConnection);
			// Returns the row count the adapter reports; a query that matches nothing yields zero.
			return m_qrySchemaColumnsClusteredIndexCandidatesAdapter.Fill(dataSetFill);
		}

		/// <summary>
		/// Retreieves all records from qrySchemaColumnsClusteredIndexCandidates given a query and fills them in the dataset
		/// </summary>
		public virtual int GetByQuery(System.Data.DataSet dataSetFill, global::RAD.AppFramework.QueryObjects.Query queryDefinition)
		{
			m_qrySchemaColumnsClusteredIndexCandidatesAdapter.UseConnectionAndTransaction(DbConnection);
			// The query definition is passed straight to the adapter, and the result may be any
			// DataSet, not only the typed one.
			return m_qrySchemaColumnsClusteredIndexCandidatesAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
	}
}
#pragma warning restore 1591

/*
 * Puts a service object in front of one data adapter, exposing a fill of every row, a fill driven
 * by a Query, and an update. The service and the adapter share one DatabaseConnection. Each data
 * call rebinds the adapter to the service's DbConnection before delegating, so no data method
 * needs a separate setup call first.
 */
using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.Data;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;

namespace CYVETO.SQLAuditor.RAD.BusinessService.Base
{
	public abstract partial class qrySchemaColumnsClusteredIndexCandidatesStatsServiceBase : BusinessServiceObject
	{
		protected qrySchemaColumnsClusteredIndexCandidatesStatsDataAdapter m_qrySchemaColumnsClusteredIndexCandidatesStatsAdapter;
		/// <summary>
		/// Builds its own DatabaseConnection from DataObjectFactory, then hands that same object to
		/// the adapter, so the service and the adapter start out on one connection.
		/// </summary>
		public qrySchemaColumnsClusteredIndexCandidatesStatsServiceBase() : base()
		{
			this.DbConnection = new DatabaseConnection(this.DataObjectFactory.CreateConnection());
			m_qrySchemaColumnsClusteredIndexCandidatesStatsAdapter = new qrySchemaColumnsClusteredIndexCandidatesStatsDataAdapter(this.DbConnection);
		}

		/// <summary>
		/// Takes the caller's connection through UseConnectionAndTransaction instead of creating
		/// one, so several services can be given the same connection. The adapter is built on that
		/// same argument.
		/// </summary>
		public qrySchemaColumnsClusteredIndexCandidatesStatsServiceBase(DatabaseConnection connection) : base()
		{
			this.UseConnectionAndTransaction(connection);
			m_qrySchemaColumnsClusteredIndexCandidatesStatsAdapter = new qrySchemaColumnsClusteredIndexCandidatesStatsDataAdapter(connection);
		}

		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}


		public virtual int UpdateDataSet(qrySchemaColumnsClusteredIndexCandidatesStatsDataSet dataSetUpdate)
		{
			m_qrySchemaColumnsClusteredIndexCandidatesStatsAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_qrySchemaColumnsClusteredIndexCandidatesStatsAdapter.Update(dataSetUpdate);
		}

		public virtual int GetAll(qrySchemaColumnsClusteredIndexCandidatesStatsDataSet dataSetFill)
		{
			m_qrySchemaColumnsClusteredIndexCandidatesStatsAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_qrySchemaColumnsClusteredIndexCandidatesStatsAdapter.Fill(dataSetFill);
		}

		/// <summary>
		/// Accepts an untyped DataSet, unlike GetAll, so the result need not go into this service's
		/// typed DataSet. The Query is passed through to the adapter as given.
		/// </summary>
		public virtual int GetByQuery(System.Data.DataSet dataSetFill, Query queryDefinition)
		{
			m_qrySchemaColumnsClusteredIndexCandidatesStatsAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_qrySchemaColumnsClusteredIndexCandidatesStatsAdapter.FillByQuery(dataSetFill, queryDefinition);
		}


	}
}

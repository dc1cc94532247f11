/*
 * Base service for the qrySchemaIndexesUniqueColumns data set that sends reads and updates through
 * one data adapter. A constructor either creates the service's own connection from the factory or
 * adopts one from the caller, and builds the adapter on it. Each method then rebinds the adapter
 * to the current DbConnection before calling it and returns its integer result.
 */
using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;

using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.Data;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;
using CYVETO.SQLAuditor.RAD.BusinessService;

namespace CYVETO.SQLAuditor.RAD.BusinessService.Base
{
	/// <summary>
	/// The qrySchemaIndexesUniqueColumnsServiceBase class is the base class for the qrySchemaIndexesUniqueColumnsService class.
	/// It handles instance creation for the query service object.				
	/// </summary>
	public abstract partial class qrySchemaIndexesUniqueColumnsServiceBase : BusinessServiceObject
	{
		/// <summary>
		/// Single adapter reused by every method below.
		/// </summary>
		protected qrySchemaIndexesUniqueColumnsDataAdapter m_qrySchemaIndexesUniqueColumnsAdapter;
		#region Constructors
		public qrySchemaIndexesUniqueColumnsServiceBase() : base()		
		{
			DbConnection = new DatabaseConnection(this.DataObjectFactory.CreateConnection());
			m_qrySchemaIndexesUniqueColumnsAdapter = new qrySchemaIndexesUniqueColumnsDataAdapter(DbConnection);
		}
		public qrySchemaIndexesUniqueColumnsServiceBase(DatabaseConnection connection) : base()
		{
			UseConnectionAndTransaction(connection);
			m_qrySchemaIndexesUniqueColumnsAdapter = new qrySchemaIndexesUniqueColumnsDataAdapter(connection);
		}
		#endregion
		#region Factory Methods
		/// <summary>
		/// Returns the CommonFactory data-object factory as this service's factory.
		/// </summary>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{			
			return CommonFactory.CreateDataObjectFactory();
		}
		#endregion
		#region Database Methods
		public virtual int UpdateDataSet(qrySchemaIndexesUniqueColumnsDataSet dataSetUpdate)
		{
			// Rebinding first means an update runs on the service's current connection and
			// transaction, not only on the one the adapter was created with.
			m_qrySchemaIndexesUniqueColumnsAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_qrySchemaIndexesUniqueColumnsAdapter.Update(dataSetUpdate);
		}

		public virtual int GetAll(qrySchemaIndexesUniqueColumnsDataSet dataSetFill)
		{
			m_qrySchemaIndexesUniqueColumnsAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_qrySchemaIndexesUniqueColumnsAdapter.Fill(dataSetFill);
		}
		


		
		/// <summary>
		/// This data set has no keyed lookup here, so filtered reads go through a Query definition
		/// into any DataSet.
		/// </summary>
		public virtual int GetByQuery(System.Data.DataSet dataSetFill, Query queryDefinition)
		{
			m_qrySchemaIndexesUniqueColumnsAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_qrySchemaIndexesUniqueColumnsAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
		#endregion
    }
}

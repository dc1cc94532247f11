using System.Data;
using RAD.AppFramework;
using RAD.AppFramework.QueryObjects;
using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;
using DataAccess = CYVETO.SQLAuditor.RAD.DataAccess;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.Data;

namespace CYVETO.SQLAuditor.RAD.BusinessService.Base
{
	#pragma warning disable 1591
	/// <summary>
	/// Business service base class for the qryOptionStandardColumns_Timestamp table.
	/// </summary>
	public abstract partial class qryOptionStandardColumns_TimestampServiceBase : BusinessServiceObject
	{
		protected qryOptionStandardColumns_TimestampDataAdapter m_qryOptionStandardColumns_TimestampAdapter;
		/// <summary>
		/// Standalone constructor; the connection comes from the factory in
		/// CreateDataObjectFactory.
		/// </summary>
		public qryOptionStandardColumns_TimestampServiceBase()
		{
			this.DbConnection = new DatabaseConnection(this.DataObjectFactory.CreateConnection());
			this.m_qryOptionStandardColumns_TimestampAdapter = new qryOptionStandardColumns_TimestampDataAdapter(this.DbConnection);
		}
		
		/// <summary>
		/// Passes the caller's connection to both the service and the adapter so they stay in one
		/// transaction.
		/// </summary>
		public qryOptionStandardColumns_TimestampServiceBase(DatabaseConnection connection)
		{
			this.UseConnectionAndTransaction(connection);
			this.m_qryOptionStandardColumns_TimestampAdapter = new qryOptionStandardColumns_TimestampDataAdapter(connection);
		}
		
		/// <summary>
		/// Every service asks the common factory for its data object factory, so all of them reach
		/// the same kind of database.
		/// </summary>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}
		
	#region PublicMethods
	
		///<summary>
		/// Updates the underlying database table using the changes in the supplied data set.
		///</summary>
		public virtual int UpdateDataSet(qryOptionStandardColumns_TimestampDataSet dataSetUpdate)
		{
			// Binding runs on each call, since the service's transaction may have started after
			// construction.
			this.m_qryOptionStandardColumns_TimestampAdapter.UseConnectionAndTransaction(this.DbConnection);
			return this.m_qryOptionStandardColumns_TimestampAdapter.Update(dataSetUpdate);
		}
		
		///<summary>
		/// Retrieves all records from the underlying database table populating the supplied data set.
		///</summary>
		public virtual int GetAll(qryOptionStandardColumns_TimestampDataSet dataSetFill)
		{
			// Returns the count reported by the adapter's Fill.
			this.m_qryOptionStandardColumns_TimestampAdapter.UseConnectionAndTransaction(this.DbConnection);
			return this.m_qryOptionStandardColumns_TimestampAdapter.Fill(dataSetFill);
		}



		///<summary>
		/// Retrieves the records from the underlying database table that, when combined with the query filter string formed from the specified query definition, populates the supplied data set.
		///</summary>
		public virtual int GetByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			// Fills an untyped data set using a filter built from the query definition.
			this.m_qryOptionStandardColumns_TimestampAdapter.UseConnectionAndTransaction(this.DbConnection);
			return this.m_qryOptionStandardColumns_TimestampAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
#endregion
	}
	#pragma warning restore 1591
}

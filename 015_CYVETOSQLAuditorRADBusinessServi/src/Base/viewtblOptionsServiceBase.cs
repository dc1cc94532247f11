/*
 * Base service for the viewtblOptions data set that pairs a DbConnection with one data adapter.
 * Construction either creates a connection through the data-object factory or adopts one the
 * caller passes in. Reads of all rows, by option ID or by Query, and updates, each rebind the
 * adapter to that connection and return its integer result.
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
	/// The viewtblOptionsServiceBase class is the base class for the viewtblOptionsService class.
	/// It handles instance creation for the query service object.				
	/// </summary>
	public abstract partial class viewtblOptionsServiceBase : BusinessServiceObject
	{
		protected viewtblOptionsDataAdapter m_viewtblOptionsAdapter;
		#region Constructors
		public viewtblOptionsServiceBase() : base()		
		{
			// The service's connection has to exist before the adapter, which is built on it on
			// the next line.
			DbConnection = new DatabaseConnection(this.DataObjectFactory.CreateConnection());
			m_viewtblOptionsAdapter = new viewtblOptionsDataAdapter(DbConnection);
		}
		public viewtblOptionsServiceBase(DatabaseConnection connection) : base()
		{
			UseConnectionAndTransaction(connection);
			m_viewtblOptionsAdapter = new viewtblOptionsDataAdapter(connection);
		}
		#endregion
		#region Factory Methods
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{			
			return CommonFactory.CreateDataObjectFactory();
		}
		#endregion
		#region Database Methods
		public virtual int UpdateDataSet(viewtblOptionsDataSet dataSetUpdate)
		{
			m_viewtblOptionsAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_viewtblOptionsAdapter.Update(dataSetUpdate);
		}

		/// <summary>
		/// Fills the typed data set through the adapter's plain Fill after rebinding the adapter.
		/// </summary>
		public virtual int GetAll(viewtblOptionsDataSet dataSetFill)
		{
			m_viewtblOptionsAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_viewtblOptionsAdapter.Fill(dataSetFill);
		}
		


		/// <summary>
		/// Passes the OptionID string straight to the adapter's FillByOptionID, which does the
		/// lookup and deals with a null or unknown ID.
		/// </summary>
		public virtual int GetByOptionID(viewtblOptionsDataSet dataSetFill, string OptionID)
		{
			m_viewtblOptionsAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_viewtblOptionsAdapter.FillByOptionID(dataSetFill, OptionID);
		}
		
		public virtual int GetByQuery(System.Data.DataSet dataSetFill, Query queryDefinition)
		{
			m_viewtblOptionsAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_viewtblOptionsAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
		#endregion
    }
}

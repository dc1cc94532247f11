/*
 * Provides a business service over one data adapter and its typed data set. A service built with
 * no arguments opens its own connection through the data object factory. One built with a
 * DatabaseConnection adopts that connection. Every public method binds the adapter to the
 * service's current DbConnection before calling Update, Fill, FillByID or FillByQuery, and passes
 * back the adapter's int result.
 */
using System.Data;
using RAD.AppFramework;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.Data;
using CYVETO.SQLAuditor.RAD.DataAccess;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;
using RAD.AppFramework.Data;

namespace CYVETO.SQLAuditor.RAD.BusinessService.Base
{
	public abstract partial class viewschemaUserDefinedFunctionsServiceBase : BusinessServiceObject
	{
		/// <summary>
		/// Both constructors create this adapter, and each public method re-binds it to
		/// DbConnection before use.
		/// </summary>
		protected viewschemaUserDefinedFunctionsDataAdapter m_viewschemaUserDefinedFunctionsAdapter;
		public viewschemaUserDefinedFunctionsServiceBase() : base()
		{
			this.DbConnection = new DatabaseConnection(this.DataObjectFactory.CreateConnection());
			m_viewschemaUserDefinedFunctionsAdapter = new viewschemaUserDefinedFunctionsDataAdapter(this.DbConnection);
		}
		
		public viewschemaUserDefinedFunctionsServiceBase(DatabaseConnection connection)
		{
			// The caller's connection is adopted here, so no new connection is created for this
			// service.
			this.UseConnectionAndTransaction(connection);
			m_viewschemaUserDefinedFunctionsAdapter = new viewschemaUserDefinedFunctionsDataAdapter(connection);
		}
		
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}

		/// <summary>
		/// Binding first makes the update run on the connection the service holds when the call is
		/// made.
		/// </summary>
		public virtual int UpdateDataSet(viewschemaUserDefinedFunctionsDataSet dataSetUpdate)
		{
			m_viewschemaUserDefinedFunctionsAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_viewschemaUserDefinedFunctionsAdapter.Update(dataSetUpdate);
		}
		
		public virtual int GetAll(viewschemaUserDefinedFunctionsDataSet dataSetFill)
		{
			m_viewschemaUserDefinedFunctionsAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_viewschemaUserDefinedFunctionsAdapter.Fill(dataSetFill);
		}
		
		/// <summary>
		/// Calls FillByID, which the base adapter class declares.
		/// </summary>
		public virtual int GetByID(viewschemaUserDefinedFunctionsDataSet dataSetFill, int ID)
		{
			// The lookup by ID shares the same connection handling as the other methods; ID is
			// forwarded as given.
			m_viewschemaUserDefinedFunctionsAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_viewschemaUserDefinedFunctionsAdapter.FillByID(dataSetFill, ID);
		}
		
		/// <summary>
		/// Fills any DataSet the caller passes, using the Query object's selection rules.
		/// </summary>
		public virtual int GetByQuery(System.Data.DataSet dataSetFill, global::RAD.AppFramework.QueryObjects.Query queryDefinition)
		{
			m_viewschemaUserDefinedFunctionsAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_viewschemaUserDefinedFunctionsAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
		

	}
}

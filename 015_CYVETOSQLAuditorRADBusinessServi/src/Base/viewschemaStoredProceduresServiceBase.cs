/*
 * Wraps one adapter so callers get a business service for one typed data set. Construction binds
 * the adapter to a DatabaseConnection, either created through the factory or passed in. Each
 * public method re-points the adapter at the service's DbConnection before it calls Update, Fill,
 * FillByID or FillByQuery, and returns that call's int result.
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
	public abstract partial class viewschemaStoredProceduresServiceBase : BusinessServiceObject
	{
		/// <summary>
		/// This adapter is created in both constructors and used by every public method.
		/// </summary>
		protected viewschemaStoredProceduresDataAdapter m_viewschemaStoredProceduresAdapter;
		public viewschemaStoredProceduresServiceBase() : base()
		{
			this.DbConnection = new DatabaseConnection(this.DataObjectFactory.CreateConnection());
			m_viewschemaStoredProceduresAdapter = new viewschemaStoredProceduresDataAdapter(this.DbConnection);
		}
		
		public viewschemaStoredProceduresServiceBase(DatabaseConnection connection)
		{
			// Adopts the caller's connection, so reads and writes run on that connection instead
			// of a new one.
			this.UseConnectionAndTransaction(connection);
			m_viewschemaStoredProceduresAdapter = new viewschemaStoredProceduresDataAdapter(connection);
		}
		
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}

		/// <summary>
		/// The adapter is bound to the current DbConnection first, so the update uses the
		/// connection the service holds now.
		/// </summary>
		public virtual int UpdateDataSet(viewschemaStoredProceduresDataSet dataSetUpdate)
		{
			m_viewschemaStoredProceduresAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_viewschemaStoredProceduresAdapter.Update(dataSetUpdate);
		}
		
		public virtual int GetAll(viewschemaStoredProceduresDataSet dataSetFill)
		{
			m_viewschemaStoredProceduresAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_viewschemaStoredProceduresAdapter.Fill(dataSetFill);
		}
		
		/// <summary>
		/// Calls FillByID, which the base adapter class declares.
		/// </summary>
		public virtual int GetByID(viewschemaStoredProceduresDataSet dataSetFill, int ID)
		{
			// Re-binding here keeps the lookup by ID on the same connection as GetAll and
			// UpdateDataSet; the ID is passed to the adapter unchanged.
			m_viewschemaStoredProceduresAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_viewschemaStoredProceduresAdapter.FillByID(dataSetFill, ID);
		}
		
		/// <summary>
		/// Any DataSet may be filled here; the Query object defines the selection.
		/// </summary>
		public virtual int GetByQuery(System.Data.DataSet dataSetFill, global::RAD.AppFramework.QueryObjects.Query queryDefinition)
		{
			m_viewschemaStoredProceduresAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_viewschemaStoredProceduresAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
		

	}
}

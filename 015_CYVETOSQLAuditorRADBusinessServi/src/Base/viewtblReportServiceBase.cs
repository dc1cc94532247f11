using System.Data;
using RAD.AppFramework;
using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;
using CYVETO.SQLAuditor.RAD.Data;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.BusinessService.Base
{
	/// <summary>
	/// Contains the base functionality for the viewtblReportService Business Service. 
	/// </summary>
	public abstract partial class viewtblReportServiceBase : BusinessServiceObject
	{
		protected viewtblReportDataAdapter m_viewtblReportAdapter;
		/// <summary>
		/// The constructor for the viewtblReportServiceBase Business Service class.
		/// </summary>
		public viewtblReportServiceBase(): base()
		{
			// The default constructor opens its own connection; the adapter is built after
			// DbConnection is set, since it receives that connection.
			DbConnection = new DatabaseConnection(DataObjectFactory.CreateConnection());
			m_viewtblReportAdapter = new viewtblReportDataAdapter(DbConnection);
		}

		/// <summary>
		/// The constructor that can use a Database Connection passed into it.
		/// </summary><param name="connection" type="DatabaseConnection">
		///     <para>
		/// The Database Connection to use.
		/// </para>
		/// </param>
		public viewtblReportServiceBase(DatabaseConnection connection)
		{
			// Adopting the caller's connection first lets this service share the caller's
			// transaction.
			UseConnectionAndTransaction(connection );
			
			// The adapter uses the passed connection, so no new connection is created in this
			// path.
			m_viewtblReportAdapter = new viewtblReportDataAdapter(connection);
		}

		/// <summary>
		/// Creates the data object factory.
		/// </summary><returns>
		/// Returns the DataObject Factory.
		/// </returns>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}

		/// <summary>
		/// Updates the viewtblReport data set.
		/// </summary><param name="dataSetUpdate" type="CYVETO.SQLAuditor.RAD.Data.viewtblReportDataSet">
		///     <para>
		/// The data set to update the DB with.
		/// </para>
		/// </param><returns>
		/// Returns the number of rows affected.
		/// </returns>
		public virtual int UpdateDataSet(viewtblReportDataSet dataSetUpdate)
		{
			// Rebinding before each call picks up any connection or transaction set on the service
			// after construction.
			m_viewtblReportAdapter.UseConnectionAndTransaction(DbConnection);
			
			// The return value is the count of rows written; zero when nothing changed.
			return m_viewtblReportAdapter.Update(dataSetUpdate);
		}

		/// <summary>
		/// Gets all the viewtblReport records.
		/// </summary><param name="dataSetFill" type="CYVETO.SQLAuditor.RAD.Data.viewtblReportDataSet">
		///     <para>
		/// The typed data set to contain the viewtblReport records.
		/// </para>
		/// </param><returns>
		/// Returns the number of elements found.
		/// </returns>
		public virtual int GetAll(viewtblReportDataSet dataSetFill)
		{
			m_viewtblReportAdapter.UseConnectionAndTransaction(DbConnection);
			
			return m_viewtblReportAdapter.Fill(dataSetFill);
		}
		/// <summary>
		/// Gets the record/s based on the ReportItemID denoted by the ReportItemID parameter.
		/// </summary><param name="dataSetFill" type="CYVETO.SQLAuditor.RAD.Data.viewtblReportDataSet">
		///     <para>
		/// The typed data set to contain the viewtblReport records.
		/// </para>
		/// </param><param name="ReportItemID" type="int">
		///     <para>
		/// The field for the ReportItemID.
		/// </para>
		/// </param><returns>
		/// Returns the number of elements found.
		/// </returns>
		public virtual int GetByReportItemID(viewtblReportDataSet dataSetFill, int ReportItemID)
		{
			m_viewtblReportAdapter.UseConnectionAndTransaction(DbConnection);
			
			// The keyed fill lives on the adapter base type, which the field's type inherits;
			// ReportItemID is an int key.
			return m_viewtblReportAdapter.FillByReportItemID(dataSetFill, ReportItemID);
		}
		/// <summary>
		/// Gets the viewtblReport records based on the specified Query Definition.
		/// </summary><param name="dataSetFill" type="System.Data.DataSet">
		///     <para>
		/// The typed data set to contain the viewtblReport records.
		/// </para>
		/// </param><param name="queryDefinition" type="RAD.AppFramework.QueryObjects.Query">
		///     <para>
		/// The Query Definition to use.
		/// </para>
		/// </param><returns>
		/// Returns the number of elements found.
		/// </returns>
		public virtual int GetByQuery(DataSet dataSetFill, global::RAD.AppFramework.QueryObjects.Query queryDefinition)
		{
			m_viewtblReportAdapter.UseConnectionAndTransaction(DbConnection);
			
			// The caller's untyped DataSet receives the query result.
			return m_viewtblReportAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
	}
}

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
	/// Contains the base functionality for the qryReportRegisteredVersionService Business Service. 
	/// </summary>
	public abstract partial class qryReportRegisteredVersionServiceBase : BusinessServiceObject
	{
		protected qryReportRegisteredVersionDataAdapter m_qryReportRegisteredVersionAdapter;
		/// <summary>
		/// The constructor for the qryReportRegisteredVersionServiceBase Business Service class.
		/// </summary>
		public qryReportRegisteredVersionServiceBase(): base()
		{
			// The default constructor opens its own connection; the adapter is built after
			// DbConnection is set, since it receives that connection.
			DbConnection = new DatabaseConnection(DataObjectFactory.CreateConnection());
			m_qryReportRegisteredVersionAdapter = new qryReportRegisteredVersionDataAdapter(DbConnection);
		}

		/// <summary>
		/// The constructor that can use a Database Connection passed into it.
		/// </summary><param name="connection" type="DatabaseConnection">
		///     <para>
		/// The Database Connection to use.
		/// </para>
		/// </param>
		public qryReportRegisteredVersionServiceBase(DatabaseConnection connection)
		{
			// Adopting the caller's connection first lets this service share the caller's
			// transaction.
			UseConnectionAndTransaction(connection );
			
			// The adapter uses the passed connection, so no new connection is created in this
			// path.
			m_qryReportRegisteredVersionAdapter = new qryReportRegisteredVersionDataAdapter(connection);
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
		/// Updates the qryReportRegisteredVersion data set.
		/// </summary><param name="dataSetUpdate" type="CYVETO.SQLAuditor.RAD.Data.qryReportRegisteredVersionDataSet">
		///     <para>
		/// The data set to update the DB with.
		/// </para>
		/// </param><returns>
		/// Returns the number of rows affected.
		/// </returns>
		public virtual int UpdateDataSet(qryReportRegisteredVersionDataSet dataSetUpdate)
		{
			// Rebinding before each call picks up any connection or transaction set after
			// construction.
			m_qryReportRegisteredVersionAdapter.UseConnectionAndTransaction(DbConnection);
			
			return m_qryReportRegisteredVersionAdapter.Update(dataSetUpdate);
		}

		/// <summary>
		/// Gets all the qryReportRegisteredVersion records.
		/// </summary><param name="dataSetFill" type="CYVETO.SQLAuditor.RAD.Data.qryReportRegisteredVersionDataSet">
		///     <para>
		/// The typed data set to contain the qryReportRegisteredVersion records.
		/// </para>
		/// </param><returns>
		/// Returns the number of elements found.
		/// </returns>
		public virtual int GetAll(qryReportRegisteredVersionDataSet dataSetFill)
		{
			m_qryReportRegisteredVersionAdapter.UseConnectionAndTransaction(DbConnection);
			
			// This service offers no keyed lookup, so records come only from a full fill or a
			// query.
			return m_qryReportRegisteredVersionAdapter.Fill(dataSetFill);
		}
		/// <summary>
		/// Gets the qryReportRegisteredVersion records based on the specified Query Definition.
		/// </summary><param name="dataSetFill" type="System.Data.DataSet">
		///     <para>
		/// The typed data set to contain the qryReportRegisteredVersion records.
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
			m_qryReportRegisteredVersionAdapter.UseConnectionAndTransaction(DbConnection);
			
			// The caller's untyped DataSet receives the query result.
			return m_qryReportRegisteredVersionAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
	}
}

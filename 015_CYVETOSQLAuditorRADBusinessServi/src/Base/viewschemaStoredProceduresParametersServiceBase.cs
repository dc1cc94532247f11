using System;
using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Data;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.BusinessService.Base
{
	/// <Summary>
	/// The Base Test Service 
	/// </Summary>
	public abstract partial class viewschemaStoredProceduresParametersServiceBase : BusinessServiceObject
	{
		protected viewschemaStoredProceduresParametersDataAdapter m_viewschemaStoredProceduresParametersAdapter;
		/// <Summary>
		/// Constructor for the service class
		/// </Summary>
		public viewschemaStoredProceduresParametersServiceBase():base()
		{
			// By default the service creates its own connection and is isolated from other
			// services' transactions.
			DbConnection = new DatabaseConnection(DataObjectFactory.CreateConnection());

			// Instantiate the table adapter
			m_viewschemaStoredProceduresParametersAdapter = new viewschemaStoredProceduresParametersDataAdapter(DbConnection);
		}

		/// <Summary>
		/// Constructor for the service class
		/// </Summary>
		/// <param name="connection">Connection to be used by service</param>
		public viewschemaStoredProceduresParametersServiceBase(DatabaseConnection connection):
			base()
		{
			// Using the caller's connection and transaction lets this service's work commit or
			// roll back with the caller.
			UseConnectionAndTransaction(connection);

			// Instantiate the table adapter
			m_viewschemaStoredProceduresParametersAdapter = new viewschemaStoredProceduresParametersDataAdapter(connection);
		}

		/// <Summary>
		/// Used to Instantiate the Data Access Objects Factory
		/// </Summary>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			// Use This to instantiate the Factory for the Data Access Objects
			return CommonFactory.CreateDataObjectFactory();
		}


		/// <Summary>
		/// Updates the database from this dataset.
		/// <param name="dataSetUpdate">The DataSet to update</param>
		/// </Summary>
		public virtual int UpdateDataSet(viewschemaStoredProceduresParametersDataSet dataSetUpdate)
		{
			// Set the connection for the adapter and update the dataset
			m_viewschemaStoredProceduresParametersAdapter.UseConnectionAndTransaction(this.DbConnection);
			// The adapter is re-bound per call so an update follows any transaction begun later on
			// the service connection.
			return m_viewschemaStoredProceduresParametersAdapter.Update(dataSetUpdate);
		}


		/// <Summary>
		/// Fills the specified dataset.
		/// </Summary>
		/// <param name="dataSetFill">The dataset to be filled.</param>
		public virtual int GetAll(viewschemaStoredProceduresParametersDataSet dataSetFill)
		{
			// Set the connection for the adapter
			m_viewschemaStoredProceduresParametersAdapter.UseConnectionAndTransaction(this.DbConnection);
			// Fills all rows after binding the adapter to the service connection.
			return m_viewschemaStoredProceduresParametersAdapter.Fill(dataSetFill);
		}

		/// <Summary>
		/// Fills the specified dataset.
		/// </Summary>
		/// <param name="dataSetFill">The dataset to be filled.</param>
		/// <param name="ID">Required for this query to function.</param>
		/// <param name="ParameterName">Required for this query to function.</param>
		public virtual int GetByIDAndParameterName(viewschemaStoredProceduresParametersDataSet dataSetFill, System.Int32 ID, System.String ParameterName)
		{
			// Set the connection for the adapter
			m_viewschemaStoredProceduresParametersAdapter.UseConnectionAndTransaction(this.DbConnection);
			// Both ID and ParameterName filter the fill. ID is an Int32 and cannot be null; how a
			// null or empty ParameterName is treated rests with the adapter.
			return m_viewschemaStoredProceduresParametersAdapter.FillByIDAndParameterName(dataSetFill, ID, ParameterName);
		}

		/// <Summary>
		/// Fills the dataset based on the supplied query definition.
		/// </Summary>
		/// <param name="dataSetFill">The Dataset to be filled.</param>
		/// <param name="queryDefinition">Fills dataset based on the supplied query definition</param>
		public virtual int GetByQuery(System.Data.DataSet dataSetFill, Query queryDefinition)
		{
			// Set the connection for the adapter and perform the query based fill and return dataset
			m_viewschemaStoredProceduresParametersAdapter.UseConnectionAndTransaction(this.DbConnection);
			// The caller's untyped DataSet must hold tables that match the query definition's
			// columns.
			return m_viewschemaStoredProceduresParametersAdapter.FillByQuery(dataSetFill, queryDefinition);
		}

	}
}

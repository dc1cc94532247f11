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
	public abstract partial class gp_tblOptionsDataType_SelectAllServiceBase : BusinessServiceObject
	{
		protected gp_tblOptionsDataType_SelectAllDataAdapter m_gp_tblOptionsDataType_SelectAllAdapter;
		/// <Summary>
		/// Constructor for the service class
		/// </Summary>
		public gp_tblOptionsDataType_SelectAllServiceBase():base()
		{
			// Creates a connection of its own from the factory, isolating this service from other
			// services' transactions by default.
			DbConnection = new DatabaseConnection(DataObjectFactory.CreateConnection());

			// Instantiate the table adapter
			m_gp_tblOptionsDataType_SelectAllAdapter = new gp_tblOptionsDataType_SelectAllDataAdapter(DbConnection);
		}

		/// <Summary>
		/// Constructor for the service class
		/// </Summary>
		/// <param name="connection">Connection to be used by service</param>
		public gp_tblOptionsDataType_SelectAllServiceBase(DatabaseConnection connection):
			base()
		{
			// Sharing the caller's connection and transaction lets this service join a larger unit
			// of work; the adapter is built on that connection.
			UseConnectionAndTransaction(connection);

			// Instantiate the table adapter
			m_gp_tblOptionsDataType_SelectAllAdapter = new gp_tblOptionsDataType_SelectAllDataAdapter(connection);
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
		public virtual int UpdateDataSet(gp_tblOptionsDataType_SelectAllDataSet dataSetUpdate)
		{
			// Set the connection for the adapter and update the dataset
			m_gp_tblOptionsDataType_SelectAllAdapter.UseConnectionAndTransaction(this.DbConnection);
			// Re-binding before each update keeps the write inside whatever transaction the
			// service connection currently holds.
			return m_gp_tblOptionsDataType_SelectAllAdapter.Update(dataSetUpdate);
		}


		/// <Summary>
		/// Fills the specified dataset.
		/// </Summary>
		/// <param name="dataSetFill">The dataset to be filled.</param>
		public virtual int GetAll(gp_tblOptionsDataType_SelectAllDataSet dataSetFill)
		{
			// Set the connection for the adapter
			m_gp_tblOptionsDataType_SelectAllAdapter.UseConnectionAndTransaction(this.DbConnection);
			// Fills with every row; binding first keeps the read on the shared connection.
			return m_gp_tblOptionsDataType_SelectAllAdapter.Fill(dataSetFill);
		}

		/// <Summary>
		/// Fills the specified dataset.
		/// </Summary>
		/// <param name="dataSetFill">The dataset to be filled.</param>
		/// <param name="DataTypeID">Required for this query to function.</param>
		public virtual int GetByDataTypeID(gp_tblOptionsDataType_SelectAllDataSet dataSetFill, System.Int32 DataTypeID)
		{
			// Set the connection for the adapter
			m_gp_tblOptionsDataType_SelectAllAdapter.UseConnectionAndTransaction(this.DbConnection);
			// Fills only rows for the given DataTypeID. The value is an Int32, so a null id cannot
			// be passed; zero is sent as is.
			return m_gp_tblOptionsDataType_SelectAllAdapter.FillByDataTypeID(dataSetFill, DataTypeID);
		}

		/// <Summary>
		/// Fills the dataset based on the supplied query definition.
		/// </Summary>
		/// <param name="dataSetFill">The Dataset to be filled.</param>
		/// <param name="queryDefinition">Fills dataset based on the supplied query definition</param>
		public virtual int GetByQuery(System.Data.DataSet dataSetFill, Query queryDefinition)
		{
			// Set the connection for the adapter and perform the query based fill and return dataset
			m_gp_tblOptionsDataType_SelectAllAdapter.UseConnectionAndTransaction(this.DbConnection);
			// The untyped DataSet must provide tables that fit the rows the query definition
			// returns.
			return m_gp_tblOptionsDataType_SelectAllAdapter.FillByQuery(dataSetFill, queryDefinition);
		}

	}
}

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
	public abstract partial class gp_schemaDependants_SelectAllServiceBase : BusinessServiceObject
	{
		protected gp_schemaDependants_SelectAllDataAdapter m_gp_schemaDependants_SelectAllAdapter;
		/// <Summary>
		/// Constructor for the service class
		/// </Summary>
		public gp_schemaDependants_SelectAllServiceBase():base()
		{
			// The parameterless constructor opens its own connection path, so by default this
			// service is not in any other service's transaction.
			DbConnection = new DatabaseConnection(DataObjectFactory.CreateConnection());

			// Instantiate the table adapter
			m_gp_schemaDependants_SelectAllAdapter = new gp_schemaDependants_SelectAllDataAdapter(DbConnection);
		}

		/// <Summary>
		/// Constructor for the service class
		/// </Summary>
		/// <param name="connection">Connection to be used by service</param>
		public gp_schemaDependants_SelectAllServiceBase(DatabaseConnection connection):
			base()
		{
			// Joining the supplied connection and transaction makes this service commit or roll
			// back together with the caller.
			UseConnectionAndTransaction(connection);

			// Instantiate the table adapter
			m_gp_schemaDependants_SelectAllAdapter = new gp_schemaDependants_SelectAllDataAdapter(connection);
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
		public virtual int UpdateDataSet(gp_schemaDependants_SelectAllDataSet dataSetUpdate)
		{
			// Set the connection for the adapter and update the dataset
			m_gp_schemaDependants_SelectAllAdapter.UseConnectionAndTransaction(this.DbConnection);
			// The adapter is bound again on each call so a transaction started after construction
			// still governs this update.
			return m_gp_schemaDependants_SelectAllAdapter.Update(dataSetUpdate);
		}


		/// <Summary>
		/// Fills the specified dataset.
		/// </Summary>
		/// <param name="dataSetFill">The dataset to be filled.</param>
		public virtual int GetAll(gp_schemaDependants_SelectAllDataSet dataSetFill)
		{
			// Set the connection for the adapter
			m_gp_schemaDependants_SelectAllAdapter.UseConnectionAndTransaction(this.DbConnection);
			// Binding before the fill keeps this read on the same connection and transaction as
			// any earlier writes.
			return m_gp_schemaDependants_SelectAllAdapter.Fill(dataSetFill);
		}

		/// <Summary>
		/// Fills the dataset based on the supplied query definition.
		/// </Summary>
		/// <param name="dataSetFill">The Dataset to be filled.</param>
		/// <param name="queryDefinition">Fills dataset based on the supplied query definition</param>
		public virtual int GetByQuery(System.Data.DataSet dataSetFill, Query queryDefinition)
		{
			// Set the connection for the adapter and perform the query based fill and return dataset
			m_gp_schemaDependants_SelectAllAdapter.UseConnectionAndTransaction(this.DbConnection);
			// The DataSet is untyped; its tables must match what the query definition selects.
			return m_gp_schemaDependants_SelectAllAdapter.FillByQuery(dataSetFill, queryDefinition);
		}

	}
}

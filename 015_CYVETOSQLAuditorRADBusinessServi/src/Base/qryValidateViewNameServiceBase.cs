#pragma warning disable 1591

namespace CYVETO.SQLAuditor.RAD.BusinessService.Base
{
	
	
	/// <summary>
	/// The base class for <see cref="qryValidateViewNameService"/> that
	/// represents the Service object for the business entity qryValidateViewName.
	/// </summary>
	public abstract partial class qryValidateViewNameServiceBase : global::RAD.AppFramework.BusinessServiceObject
	{
		protected CYVETO.SQLAuditor.RAD.DataAccess.Adapters.qryValidateViewNameDataAdapter m_qryValidateViewNameAdapter;
		public qryValidateViewNameServiceBase() : base()
		{
			// Creates a connection of its own from the factory returned by
			// CreateDataObjectFactory, and hands that same connection to the adapter so both work
			// on one connection.
			DbConnection = new global::RAD.AppFramework.Data.DatabaseConnection(DataObjectFactory.CreateConnection());
			m_qryValidateViewNameAdapter = new CYVETO.SQLAuditor.RAD.DataAccess.Adapters.qryValidateViewNameDataAdapter(DbConnection);
		}

		public qryValidateViewNameServiceBase(global::RAD.AppFramework.Data.DatabaseConnection connection) : base()
		{
			// Joins the caller's connection and transaction, so work done here commits or rolls
			// back together with the caller's other services.
			UseConnectionAndTransaction(connection);
			m_qryValidateViewNameAdapter = new CYVETO.SQLAuditor.RAD.DataAccess.Adapters.qryValidateViewNameDataAdapter(connection);
		}

		protected override global::RAD.AppFramework.Data.DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CYVETO.SQLAuditor.RAD.Common.CommonFactory.CreateDataObjectFactory();
		}

		/// <summary>
		/// Store any changes in the dataset to the database
		/// </summary>
		public virtual int UpdateDataSet(CYVETO.SQLAuditor.RAD.Data.qryValidateViewNameDataSet dataSetUpdate)
		{
			// The adapter is rebound on every call, because DbConnection may have been replaced
			// after construction; without this the adapter would keep running on the old
			// connection.
			m_qryValidateViewNameAdapter.UseConnectionAndTransaction(DbConnection);
			// Returns the count the adapter reports for the rows it wrote.
			return m_qryValidateViewNameAdapter.Update(dataSetUpdate);
		}

		/// <summary>
		/// Retrieve all records from qryValidateViewName table and fill them in the qryValidateViewNameDataSet dataset
		/// </summary> 
		public virtual int GetAll(CYVETO.SQLAuditor.RAD.Data.qryValidateViewNameDataSet dataSetFill)
		{
			m_qryValidateViewNameAdapter.UseConnectionAndTransaction(DbConnection);
			// Returns the row count the adapter reports after the fill.
			return m_qryValidateViewNameAdapter.Fill(dataSetFill);
		}

		/// <summary>
		/// Retreieves all records from qryValidateViewName given a query and fills them in the dataset
		/// </summary>
		public virtual int GetByQuery(System.Data.DataSet dataSetFill, global::RAD.AppFramework.QueryObjects.Query queryDefinition)
		{
			m_qryValidateViewNameAdapter.UseConnectionAndTransaction(DbConnection);
			return m_qryValidateViewNameAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
	}
}
#pragma warning restore 1591

using System.Data;

using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;

using CYVETO.SQLAuditor.RAD.Data;

using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;

namespace CYVETO.SQLAuditor.RAD.BusinessService.Base
{
	////<regionDescription>Base class that contains definitions of methods that represent business service operations.</regionDescription>
	public abstract partial class gp_tblReport_SelectAllServiceBase : BusinessServiceObject
	{
		protected CYVETO.SQLAuditor.RAD.DataAccess.Adapters.gp_tblReport_SelectAllDataAdapter m_gp_tblReport_SelectAllAdapter;

		////<regionDescription>Constructs instance with new connection and creates a new adapter with that connection.</regionDescription>
		public gp_tblReport_SelectAllServiceBase() : base()
		{
			// Opens a new connection that belongs to this service object only.
			DbConnection = new DatabaseConnection(DataObjectFactory.CreateConnection());
			// Binds the adapter to the service's own connection from the start.
			m_gp_tblReport_SelectAllAdapter = new CYVETO.SQLAuditor.RAD.DataAccess.Adapters.gp_tblReport_SelectAllDataAdapter(DbConnection);
		}

		////<regionDescription>Constructs instance with specified connection and creates a new adapter with that connection.</regionDescription>
		public gp_tblReport_SelectAllServiceBase(DatabaseConnection connection) : base()
		{
			// Joins the given connection and its transaction rather than opening another.
			UseConnectionAndTransaction(connection);
			m_gp_tblReport_SelectAllAdapter = new CYVETO.SQLAuditor.RAD.DataAccess.Adapters.gp_tblReport_SelectAllDataAdapter(connection);
		}

		/// <summary>
		/// Uses the same common factory as every other service base, so connections are made alike.
		/// </summary>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}

		////<regionDescription>Updates the Data Source for gp_tblReport_SelectAll with a dataset containing insert changes, update changes, and delete changes.</regionDescription>
		 public virtual int UpdateDataSet(CYVETO.SQLAuditor.RAD.Data.gp_tblReport_SelectAllDataSet dataSetUpdate)
		{
			// Rebinds on every call, so writes follow the service's current connection and
			// transaction.
			m_gp_tblReport_SelectAllAdapter.UseConnectionAndTransaction(DbConnection);
			return m_gp_tblReport_SelectAllAdapter.Update(dataSetUpdate);
		}

		////<regionDescription>Fills a gp_tblReport_SelectAllDataSet with a collection of all the objects of type gp_tblReport_SelectAll.</regionDescription>
		 public virtual int GetAll(CYVETO.SQLAuditor.RAD.Data.gp_tblReport_SelectAllDataSet dataSetFill)
		{

			// The fill runs through the current connection and so sees uncommitted changes in the
			// open transaction.
			m_gp_tblReport_SelectAllAdapter.UseConnectionAndTransaction(DbConnection);
			return m_gp_tblReport_SelectAllAdapter.Fill(dataSetFill);
		}

		 /// <summary>
		 /// Fills only the rows for the given ReportItemID.
		 /// </summary>
		 public virtual int GetByReportItemID(CYVETO.SQLAuditor.RAD.Data.gp_tblReport_SelectAllDataSet dataSetFill, int ReportItemID)
		{
			m_gp_tblReport_SelectAllAdapter.UseConnectionAndTransaction(DbConnection);
			return m_gp_tblReport_SelectAllAdapter.FillByReportItemID(dataSetFill, ReportItemID);
		}

		 /// <summary>
		 /// Fills the given data set from the query definition on the service's connection.
		 /// </summary>
		 public virtual int GetByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			m_gp_tblReport_SelectAllAdapter.UseConnectionAndTransaction(DbConnection);
			return m_gp_tblReport_SelectAllAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
	}
}

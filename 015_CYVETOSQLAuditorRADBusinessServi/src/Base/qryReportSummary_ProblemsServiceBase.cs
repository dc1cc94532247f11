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
	public abstract partial class qryReportSummary_ProblemsServiceBase : BusinessServiceObject
	{
		protected CYVETO.SQLAuditor.RAD.DataAccess.Adapters.qryReportSummary_ProblemsDataAdapter m_qryReportSummary_ProblemsAdapter;

		////<regionDescription>Constructs instance with new connection and creates a new adapter with that connection.</regionDescription>
		public qryReportSummary_ProblemsServiceBase() : base()
		{
			// Opens a connection private to this service object.
			DbConnection = new DatabaseConnection(DataObjectFactory.CreateConnection());
			// The adapter is bound to the service's connection from construction.
			m_qryReportSummary_ProblemsAdapter = new CYVETO.SQLAuditor.RAD.DataAccess.Adapters.qryReportSummary_ProblemsDataAdapter(DbConnection);
		}

		////<regionDescription>Constructs instance with specified connection and creates a new adapter with that connection.</regionDescription>
		public qryReportSummary_ProblemsServiceBase(DatabaseConnection connection) : base()
		{
			// Takes over the caller's connection and transaction rather than creating new ones.
			UseConnectionAndTransaction(connection);
			m_qryReportSummary_ProblemsAdapter = new CYVETO.SQLAuditor.RAD.DataAccess.Adapters.qryReportSummary_ProblemsDataAdapter(connection);
		}

		/// <summary>
		/// The common factory is shared by all service bases, so connections are created
		/// consistently.
		/// </summary>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}

		////<regionDescription>Updates the Data Source for qryReportSummary_Problems with a dataset containing insert changes, update changes, and delete changes.</regionDescription>
		 public virtual int UpdateDataSet(CYVETO.SQLAuditor.RAD.Data.qryReportSummary_ProblemsDataSet dataSetUpdate)
		{
			// Rebinds before each write so the adapter follows the service's current connection
			// and transaction.
			m_qryReportSummary_ProblemsAdapter.UseConnectionAndTransaction(DbConnection);
			return m_qryReportSummary_ProblemsAdapter.Update(dataSetUpdate);
		}

		////<regionDescription>Fills a qryReportSummary_ProblemsDataSet with a collection of all the objects of type qryReportSummary_Problems.</regionDescription>
		 public virtual int GetAll(CYVETO.SQLAuditor.RAD.Data.qryReportSummary_ProblemsDataSet dataSetFill)
		{

			// Rebinds first so the fill runs inside any open transaction.
			m_qryReportSummary_ProblemsAdapter.UseConnectionAndTransaction(DbConnection);
			return m_qryReportSummary_ProblemsAdapter.Fill(dataSetFill);
		}

		 /// <summary>
		 /// Runs the query definition through the adapter on the current connection.
		 /// </summary>
		 public virtual int GetByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			m_qryReportSummary_ProblemsAdapter.UseConnectionAndTransaction(DbConnection);
			return m_qryReportSummary_ProblemsAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
	}
}

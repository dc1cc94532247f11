/*
 * Presents one data adapter as a business service. Construction binds the adapter to a
 * DatabaseConnection, either a factory-made one or one passed by the caller. Every public method
 * re-binds the adapter to the service's DbConnection before calling Update, Fill or FillByQuery on
 * the given data set and returning that call's int result.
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
	public abstract partial class qryValidateConstraintNameServiceBase : BusinessServiceObject
	{
		protected qryValidateConstraintNameDataAdapter m_qryValidateConstraintNameAdapter;
		public qryValidateConstraintNameServiceBase() : base()
		{
			this.DbConnection = new DatabaseConnection(this.DataObjectFactory.CreateConnection());
			m_qryValidateConstraintNameAdapter = new qryValidateConstraintNameDataAdapter(this.DbConnection);
		}
		
		/// <summary>
		/// For work that shares another object's connection: the caller's connection is adopted
		/// here, and the adapter is built on it as well.
		/// </summary>
		public qryValidateConstraintNameServiceBase(DatabaseConnection connection)
		{
			this.UseConnectionAndTransaction(connection);
			m_qryValidateConstraintNameAdapter = new qryValidateConstraintNameDataAdapter(connection);
		}
		
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}

		public virtual int UpdateDataSet(qryValidateConstraintNameDataSet dataSetUpdate)
		{
			// Rebinding first means an update runs on the connection the service currently holds,
			// not only the one it was built with.
			m_qryValidateConstraintNameAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_qryValidateConstraintNameAdapter.Update(dataSetUpdate);
		}
		
		public virtual int GetAll(qryValidateConstraintNameDataSet dataSetFill)
		{
			m_qryValidateConstraintNameAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_qryValidateConstraintNameAdapter.Fill(dataSetFill);
		}
		
		/// <summary>
		/// Accepts an untyped DataSet, so the caller chooses which tables the Query fills.
		/// </summary>
		public virtual int GetByQuery(System.Data.DataSet dataSetFill, global::RAD.AppFramework.QueryObjects.Query queryDefinition)
		{
			m_qryValidateConstraintNameAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_qryValidateConstraintNameAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
		

	}
}

/*
 * Delegates data access for one data set type to a single adapter. A service built with no
 * arguments makes its own connection from the data object factory; one built with a
 * DatabaseConnection adopts that instead. Before each Update, Fill or FillByQuery call the adapter
 * is pointed at the service's current DbConnection, and the adapter's int result is returned.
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
	public abstract partial class schemaDependantsServiceBase : BusinessServiceObject
	{
		/// <summary>
		/// Set in both constructors and re-bound to DbConnection at the start of each public
		/// method.
		/// </summary>
		protected schemaDependantsDataAdapter m_schemaDependantsAdapter;
		public schemaDependantsServiceBase() : base()
		{
			this.DbConnection = new DatabaseConnection(this.DataObjectFactory.CreateConnection());
			m_schemaDependantsAdapter = new schemaDependantsDataAdapter(this.DbConnection);
		}
		
		public schemaDependantsServiceBase(DatabaseConnection connection)
		{
			// Uses the caller's connection rather than opening one through the factory.
			this.UseConnectionAndTransaction(connection);
			m_schemaDependantsAdapter = new schemaDependantsDataAdapter(connection);
		}
		
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}

		public virtual int UpdateDataSet(schemaDependantsDataSet dataSetUpdate)
		{
			m_schemaDependantsAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_schemaDependantsAdapter.Update(dataSetUpdate);
		}
		
		/// <summary>
		/// The int returned is whatever the adapter's Fill reports for the given data set.
		/// </summary>
		public virtual int GetAll(schemaDependantsDataSet dataSetFill)
		{
			m_schemaDependantsAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_schemaDependantsAdapter.Fill(dataSetFill);
		}
		
		public virtual int GetByQuery(System.Data.DataSet dataSetFill, global::RAD.AppFramework.QueryObjects.Query queryDefinition)
		{
			m_schemaDependantsAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_schemaDependantsAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
		

	}
}

/*
 * Wraps one data adapter in a business service object, so callers work with typed data sets and
 * never touch the adapter directly. The constructors decide which DatabaseConnection the service
 * and its adapter share, either a new one from the data object factory or a caller's. Every public
 * method re-binds the adapter to that connection before it runs. The methods then pass a data set
 * to Update, Fill, FillByID or FillByQuery and return the adapter's int result as it is.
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
	public abstract partial class gp_tblOptionStandardDescriptions_SelectAllServiceBase : BusinessServiceObject
	{
		/// <summary>
		/// Both constructors assign this field, so it is set before any public method can run.
		/// </summary>
		protected gp_tblOptionStandardDescriptions_SelectAllDataAdapter m_gp_tblOptionStandardDescriptions_SelectAllAdapter;
		public gp_tblOptionStandardDescriptions_SelectAllServiceBase() : base()
		{
			// The default path opens its own connection through the factory and makes it the
			// service's DbConnection, so the adapter and the service start on the same object.
			this.DbConnection = new DatabaseConnection(this.DataObjectFactory.CreateConnection());
			m_gp_tblOptionStandardDescriptions_SelectAllAdapter = new gp_tblOptionStandardDescriptions_SelectAllDataAdapter(this.DbConnection);
		}
		
		public gp_tblOptionStandardDescriptions_SelectAllServiceBase(DatabaseConnection connection)
		{
			// Adopts the caller's connection, so this service works on the caller's DbConnection
			// instead of making a fresh one.
			this.UseConnectionAndTransaction(connection);
			m_gp_tblOptionStandardDescriptions_SelectAllAdapter = new gp_tblOptionStandardDescriptions_SelectAllDataAdapter(connection);
		}
		
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}

		public virtual int UpdateDataSet(gp_tblOptionStandardDescriptions_SelectAllDataSet dataSetUpdate)
		{
			m_gp_tblOptionStandardDescriptions_SelectAllAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_gp_tblOptionStandardDescriptions_SelectAllAdapter.Update(dataSetUpdate);
		}
		
		public virtual int GetAll(gp_tblOptionStandardDescriptions_SelectAllDataSet dataSetFill)
		{
			m_gp_tblOptionStandardDescriptions_SelectAllAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_gp_tblOptionStandardDescriptions_SelectAllAdapter.Fill(dataSetFill);
		}
		
		/// <summary>
		/// FillByID is inherited from the base adapter class; the return value is whatever
		/// FillByID returns.
		/// </summary>
		public virtual int GetByID(gp_tblOptionStandardDescriptions_SelectAllDataSet dataSetFill, int ID)
		{
			// The adapter is re-bound here too, so a lookup by ID uses the same connection as
			// GetAll and UpdateDataSet.
			m_gp_tblOptionStandardDescriptions_SelectAllAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_gp_tblOptionStandardDescriptions_SelectAllAdapter.FillByID(dataSetFill, ID);
		}
		
		/// <summary>
		/// Takes any System.Data.DataSet, not only the typed one, and leaves the filtering rules to
		/// the Query object.
		/// </summary>
		public virtual int GetByQuery(System.Data.DataSet dataSetFill, global::RAD.AppFramework.QueryObjects.Query queryDefinition)
		{
			m_gp_tblOptionStandardDescriptions_SelectAllAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_gp_tblOptionStandardDescriptions_SelectAllAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
		

	}
}

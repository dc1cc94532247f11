/*
 * Serves one dataset through a single adapter. It can fill all rows, fill rows matching a string
 * PrefixID, fill by a Query definition, or send updates back. The service and adapter share the
 * service's DbConnection. Each data method rebinds the adapter to it before delegating, so a
 * connection or transaction set on the service later still applies. Arguments pass to the adapter
 * unchecked, and its results come back unchanged.
 */
using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.Data;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;

namespace CYVETO.SQLAuditor.RAD.BusinessService.Base
{
	public abstract partial class viewtblOptionNamingConventionsServiceBase : BusinessServiceObject
	{
		/// <summary>
		/// The only adapter this service uses. It is assigned in a constructor and not replaced
		/// afterwards in the shown code.
		/// </summary>
		protected viewtblOptionNamingConventionsDataAdapter m_viewtblOptionNamingConventionsAdapter;
		/// <summary>
		/// Creates a fresh DatabaseConnection from DataObjectFactory, and the new adapter is bound
		/// to that same object.
		/// </summary>
		public viewtblOptionNamingConventionsServiceBase() : base()
		{
			this.DbConnection = new DatabaseConnection(this.DataObjectFactory.CreateConnection());
			m_viewtblOptionNamingConventionsAdapter = new viewtblOptionNamingConventionsDataAdapter(this.DbConnection);
		}

		public viewtblOptionNamingConventionsServiceBase(DatabaseConnection connection) : base()
		{
			this.UseConnectionAndTransaction(connection);
			m_viewtblOptionNamingConventionsAdapter = new viewtblOptionNamingConventionsDataAdapter(connection);
		}

		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}


		/// <summary>
		/// Update goes through the adapter after rebinding, so it uses the service's connection and
		/// transaction at call time.
		/// </summary>
		public virtual int UpdateDataSet(viewtblOptionNamingConventionsDataSet dataSetUpdate)
		{
			m_viewtblOptionNamingConventionsAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_viewtblOptionNamingConventionsAdapter.Update(dataSetUpdate);
		}

		public virtual int GetAll(viewtblOptionNamingConventionsDataSet dataSetFill)
		{
			m_viewtblOptionNamingConventionsAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_viewtblOptionNamingConventionsAdapter.Fill(dataSetFill);
		}

		/// <summary>
		/// Filters by a string PrefixID that reaches FillByPrefixID exactly as given. Null or empty
		/// values get no special handling here, so what they match is decided in the adapter.
		/// </summary>
		public virtual int GetByPrefixID(viewtblOptionNamingConventionsDataSet dataSetFill, System.String PrefixID)
		{
			m_viewtblOptionNamingConventionsAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_viewtblOptionNamingConventionsAdapter.FillByPrefixID(dataSetFill, PrefixID);
		}

		public virtual int GetByQuery(System.Data.DataSet dataSetFill, Query queryDefinition)
		{
			m_viewtblOptionNamingConventionsAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_viewtblOptionNamingConventionsAdapter.FillByQuery(dataSetFill, queryDefinition);
		}


	}
}

using System.Data;
using RAD.AppFramework;
using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;
using CYVETO.SQLAuditor.RAD.Data;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.BusinessService.Base
{
	/// <summary>
	/// Contains the base functionality for the tblOptionNamingConventionsService Business Service. 
	/// </summary>
	public abstract partial class tblOptionNamingConventionsServiceBase : BusinessServiceObject
	{
		protected tblOptionNamingConventionsDataAdapter m_tblOptionNamingConventionsAdapter;
		/// <summary>
		/// The constructor for the tblOptionNamingConventionsServiceBase Business Service class.
		/// </summary>
		public tblOptionNamingConventionsServiceBase(): base()
		{
			// The default constructor opens its own connection; the adapter is built after
			// DbConnection is set, since it receives that connection.
			DbConnection = new DatabaseConnection(DataObjectFactory.CreateConnection());
			m_tblOptionNamingConventionsAdapter = new tblOptionNamingConventionsDataAdapter(DbConnection);
		}

		/// <summary>
		/// The constructor that can use a Database Connection passed into it.
		/// </summary><param name="connection" type="DatabaseConnection">
		///     <para>
		/// The Database Connection to use.
		/// </para>
		/// </param>
		public tblOptionNamingConventionsServiceBase(DatabaseConnection connection)
		{
			// Adopting the caller's connection first lets option writes share the caller's
			// transaction.
			UseConnectionAndTransaction(connection );
			
			// The adapter uses the passed connection, so no new connection is created in this
			// path.
			m_tblOptionNamingConventionsAdapter = new tblOptionNamingConventionsDataAdapter(connection);
		}

		/// <summary>
		/// Creates the data object factory.
		/// </summary><returns>
		/// Returns the DataObject Factory.
		/// </returns>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}

		/// <summary>
		/// Updates the tblOptionNamingConventions data set.
		/// </summary><param name="dataSetUpdate" type="CYVETO.SQLAuditor.RAD.Data.tblOptionNamingConventionsDataSet">
		///     <para>
		/// The data set to update the DB with.
		/// </para>
		/// </param><returns>
		/// Returns the number of rows affected.
		/// </returns>
		public virtual int UpdateDataSet(tblOptionNamingConventionsDataSet dataSetUpdate)
		{
			// Rebinding before each call picks up any connection or transaction set after
			// construction.
			m_tblOptionNamingConventionsAdapter.UseConnectionAndTransaction(DbConnection);
			
			// The return value is the count of option rows written; zero when nothing changed.
			return m_tblOptionNamingConventionsAdapter.Update(dataSetUpdate);
		}

		/// <summary>
		/// Gets all the tblOptionNamingConventions records.
		/// </summary><param name="dataSetFill" type="CYVETO.SQLAuditor.RAD.Data.tblOptionNamingConventionsDataSet">
		///     <para>
		/// The typed data set to contain the tblOptionNamingConventions records.
		/// </para>
		/// </param><returns>
		/// Returns the number of elements found.
		/// </returns>
		public virtual int GetAll(tblOptionNamingConventionsDataSet dataSetFill)
		{
			m_tblOptionNamingConventionsAdapter.UseConnectionAndTransaction(DbConnection);
			
			// The return value is the count of option rows filled; zero when none are stored.
			return m_tblOptionNamingConventionsAdapter.Fill(dataSetFill);
		}
		/// <summary>
		/// Gets the record/s based on the PrefixID denoted by the PrefixID parameter.
		/// </summary><param name="dataSetFill" type="CYVETO.SQLAuditor.RAD.Data.tblOptionNamingConventionsDataSet">
		///     <para>
		/// The typed data set to contain the tblOptionNamingConventions records.
		/// </para>
		/// </param><param name="PrefixID" type="string">
		///     <para>
		/// The field for the PrefixID.
		/// </para>
		/// </param><returns>
		/// Returns the number of elements found.
		/// </returns>
		public virtual int GetByPrefixID(tblOptionNamingConventionsDataSet dataSetFill, string PrefixID)
		{
			m_tblOptionNamingConventionsAdapter.UseConnectionAndTransaction(DbConnection);
			
			// The keyed fill lives on the adapter base type, which the field's type inherits;
			// PrefixID is a string key.
			return m_tblOptionNamingConventionsAdapter.FillByPrefixID(dataSetFill, PrefixID);
		}
		/// <summary>
		/// Gets the tblOptionNamingConventions records based on the specified Query Definition.
		/// </summary><param name="dataSetFill" type="System.Data.DataSet">
		///     <para>
		/// The typed data set to contain the tblOptionNamingConventions records.
		/// </para>
		/// </param><param name="queryDefinition" type="RAD.AppFramework.QueryObjects.Query">
		///     <para>
		/// The Query Definition to use.
		/// </para>
		/// </param><returns>
		/// Returns the number of elements found.
		/// </returns>
		public virtual int GetByQuery(DataSet dataSetFill, global::RAD.AppFramework.QueryObjects.Query queryDefinition)
		{
			m_tblOptionNamingConventionsAdapter.UseConnectionAndTransaction(DbConnection);
			
			// The caller's untyped DataSet receives the query result.
			return m_tblOptionNamingConventionsAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
	}
}

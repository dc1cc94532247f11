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
	/// Contains the base functionality for the viewtblRuleSQLService Business Service. 
	/// </summary>
	public abstract partial class viewtblRuleSQLServiceBase : BusinessServiceObject
	{
		protected viewtblRuleSQLDataAdapter m_viewtblRuleSQLAdapter;
		/// <summary>
		/// The constructor for the viewtblRuleSQLServiceBase Business Service class.
		/// </summary>
		public viewtblRuleSQLServiceBase(): base()
		{
			// The default constructor opens its own connection; the adapter is built after
			// DbConnection is set, since it receives that connection.
			DbConnection = new DatabaseConnection(DataObjectFactory.CreateConnection());
			m_viewtblRuleSQLAdapter = new viewtblRuleSQLDataAdapter(DbConnection);
		}

		/// <summary>
		/// The constructor that can use a Database Connection passed into it.
		/// </summary><param name="connection" type="DatabaseConnection">
		///     <para>
		/// The Database Connection to use.
		/// </para>
		/// </param>
		public viewtblRuleSQLServiceBase(DatabaseConnection connection)
		{
			// Adopting the caller's connection first lets this service share the caller's
			// transaction.
			UseConnectionAndTransaction(connection );
			
			// The adapter uses the passed connection, so no new connection is created in this
			// path.
			m_viewtblRuleSQLAdapter = new viewtblRuleSQLDataAdapter(connection);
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
		/// Updates the viewtblRuleSQL data set.
		/// </summary><param name="dataSetUpdate" type="CYVETO.SQLAuditor.RAD.Data.viewtblRuleSQLDataSet">
		///     <para>
		/// The data set to update the DB with.
		/// </para>
		/// </param><returns>
		/// Returns the number of rows affected.
		/// </returns>
		public virtual int UpdateDataSet(viewtblRuleSQLDataSet dataSetUpdate)
		{
			// Rebinding before each call picks up any connection or transaction set after
			// construction.
			m_viewtblRuleSQLAdapter.UseConnectionAndTransaction(DbConnection);
			
			// The return value is the count of rows written; zero when nothing changed.
			return m_viewtblRuleSQLAdapter.Update(dataSetUpdate);
		}

		/// <summary>
		/// Gets all the viewtblRuleSQL records.
		/// </summary><param name="dataSetFill" type="CYVETO.SQLAuditor.RAD.Data.viewtblRuleSQLDataSet">
		///     <para>
		/// The typed data set to contain the viewtblRuleSQL records.
		/// </para>
		/// </param><returns>
		/// Returns the number of elements found.
		/// </returns>
		public virtual int GetAll(viewtblRuleSQLDataSet dataSetFill)
		{
			m_viewtblRuleSQLAdapter.UseConnectionAndTransaction(DbConnection);
			
			return m_viewtblRuleSQLAdapter.Fill(dataSetFill);
		}
		/// <summary>
		/// Gets the record/s based on the RuleSQLID and ServerVersion denoted by the RuleSQLID and ServerVersion parameters.
		/// </summary><param name="dataSetFill" type="CYVETO.SQLAuditor.RAD.Data.viewtblRuleSQLDataSet">
		///     <para>
		/// The typed data set to contain the viewtblRuleSQL records.
		/// </para>
		/// </param><param name="RuleSQLID" type="string">
		///     <para>
		/// The field for the RuleSQLID.
		/// </para>
		/// </param><param name="ServerVersion" type="string">
		///     <para>
		/// The field for the ServerVersion.
		/// </para>
		/// </param><returns>
		/// Returns the number of elements found.
		/// </returns>
		public virtual int GetByRuleSQLIDAndServerVersion(viewtblRuleSQLDataSet dataSetFill, string RuleSQLID, string ServerVersion)
		{
			m_viewtblRuleSQLAdapter.UseConnectionAndTransaction(DbConnection);
			
			// The keyed fill lives on the adapter base type, which the field's type inherits; the
			// key is RuleSQLID plus ServerVersion.
			return m_viewtblRuleSQLAdapter.FillByRuleSQLIDAndServerVersion(dataSetFill, RuleSQLID, ServerVersion);
		}
		/// <summary>
		/// Gets the viewtblRuleSQL records based on the specified Query Definition.
		/// </summary><param name="dataSetFill" type="System.Data.DataSet">
		///     <para>
		/// The typed data set to contain the viewtblRuleSQL records.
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
			m_viewtblRuleSQLAdapter.UseConnectionAndTransaction(DbConnection);
			
			// The caller's untyped DataSet receives the query result.
			return m_viewtblRuleSQLAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
	}
}

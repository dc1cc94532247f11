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
	/// Contains the base functionality for the gp_tblRuleSQL_SelectAllService Business Service. 
	/// </summary>
	public abstract partial class gp_tblRuleSQL_SelectAllServiceBase : BusinessServiceObject
	{
		protected gp_tblRuleSQL_SelectAllDataAdapter m_gp_tblRuleSQL_SelectAllAdapter;
		/// <summary>
		/// The constructor for the gp_tblRuleSQL_SelectAllServiceBase Business Service class.
		/// </summary>
		public gp_tblRuleSQL_SelectAllServiceBase(): base()
		{
			// The default constructor opens its own connection; the adapter is built after
			// DbConnection is set, since it receives that connection.
			DbConnection = new DatabaseConnection(DataObjectFactory.CreateConnection());
			m_gp_tblRuleSQL_SelectAllAdapter = new gp_tblRuleSQL_SelectAllDataAdapter(DbConnection);
		}

		/// <summary>
		/// The constructor that can use a Database Connection passed into it.
		/// </summary><param name="connection" type="DatabaseConnection">
		///     <para>
		/// The Database Connection to use.
		/// </para>
		/// </param>
		public gp_tblRuleSQL_SelectAllServiceBase(DatabaseConnection connection)
		{
			// Adopting the caller's connection first lets this service share the caller's
			// transaction.
			UseConnectionAndTransaction(connection );
			
			// The adapter uses the passed connection, so no new connection is created in this
			// path.
			m_gp_tblRuleSQL_SelectAllAdapter = new gp_tblRuleSQL_SelectAllDataAdapter(connection);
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
		/// Updates the gp_tblRuleSQL_SelectAll data set.
		/// </summary><param name="dataSetUpdate" type="CYVETO.SQLAuditor.RAD.Data.gp_tblRuleSQL_SelectAllDataSet">
		///     <para>
		/// The data set to update the DB with.
		/// </para>
		/// </param><returns>
		/// Returns the number of rows affected.
		/// </returns>
		public virtual int UpdateDataSet(gp_tblRuleSQL_SelectAllDataSet dataSetUpdate)
		{
			// Rebinding before each call picks up any connection or transaction set after
			// construction.
			m_gp_tblRuleSQL_SelectAllAdapter.UseConnectionAndTransaction(DbConnection);
			
			// The return value is the count of rows written; zero when nothing changed.
			return m_gp_tblRuleSQL_SelectAllAdapter.Update(dataSetUpdate);
		}

		/// <summary>
		/// Gets all the gp_tblRuleSQL_SelectAll records.
		/// </summary><param name="dataSetFill" type="CYVETO.SQLAuditor.RAD.Data.gp_tblRuleSQL_SelectAllDataSet">
		///     <para>
		/// The typed data set to contain the gp_tblRuleSQL_SelectAll records.
		/// </para>
		/// </param><returns>
		/// Returns the number of elements found.
		/// </returns>
		public virtual int GetAll(gp_tblRuleSQL_SelectAllDataSet dataSetFill)
		{
			m_gp_tblRuleSQL_SelectAllAdapter.UseConnectionAndTransaction(DbConnection);
			
			return m_gp_tblRuleSQL_SelectAllAdapter.Fill(dataSetFill);
		}
		/// <summary>
		/// Gets the record/s based on the RuleSQLID and ServerVersion denoted by the RuleSQLID and ServerVersion parameters.
		/// </summary><param name="dataSetFill" type="CYVETO.SQLAuditor.RAD.Data.gp_tblRuleSQL_SelectAllDataSet">
		///     <para>
		/// The typed data set to contain the gp_tblRuleSQL_SelectAll records.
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
		public virtual int GetByRuleSQLIDAndServerVersion(gp_tblRuleSQL_SelectAllDataSet dataSetFill, string RuleSQLID, string ServerVersion)
		{
			m_gp_tblRuleSQL_SelectAllAdapter.UseConnectionAndTransaction(DbConnection);
			
			// The keyed fill lives on the adapter base type, which the field's type inherits;
			// rule SQL is keyed by RuleSQLID and ServerVersion together, both strings.
			return m_gp_tblRuleSQL_SelectAllAdapter.FillByRuleSQLIDAndServerVersion(dataSetFill, RuleSQLID, ServerVersion);
		}
		/// <summary>
		/// Gets the gp_tblRuleSQL_SelectAll records based on the specified Query Definition.
		/// </summary><param name="dataSetFill" type="System.Data.DataSet">
		///     <para>
		/// The typed data set to contain the gp_tblRuleSQL_SelectAll records.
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
			m_gp_tblRuleSQL_SelectAllAdapter.UseConnectionAndTransaction(DbConnection);
			
			// The caller's untyped DataSet receives the query result.
			return m_gp_tblRuleSQL_SelectAllAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
	}
}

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
	/// Contains the base functionality for the tblRuleService Business Service. 
	/// </summary>
	public abstract partial class tblRuleServiceBase : BusinessServiceObject
	{
		protected tblRuleDataAdapter m_tblRuleAdapter;
		/// <summary>
		/// The constructor for the tblRuleServiceBase Business Service class.
		/// </summary>
		public tblRuleServiceBase(): base()
		{
			// The default constructor opens its own connection; the adapter is built after
			// DbConnection is set, since it receives that connection.
			DbConnection = new DatabaseConnection(DataObjectFactory.CreateConnection());
			m_tblRuleAdapter = new tblRuleDataAdapter(DbConnection);
		}

		/// <summary>
		/// The constructor that can use a Database Connection passed into it.
		/// </summary><param name="connection" type="DatabaseConnection">
		///     <para>
		/// The Database Connection to use.
		/// </para>
		/// </param>
		public tblRuleServiceBase(DatabaseConnection connection)
		{
			// Adopting the caller's connection first lets rule writes share the caller's
			// transaction.
			UseConnectionAndTransaction(connection );
			
			// The adapter uses the passed connection, so no new connection is created in this
			// path.
			m_tblRuleAdapter = new tblRuleDataAdapter(connection);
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
		/// Updates the tblRule data set.
		/// </summary><param name="dataSetUpdate" type="CYVETO.SQLAuditor.RAD.Data.tblRuleDataSet">
		///     <para>
		/// The data set to update the DB with.
		/// </para>
		/// </param><returns>
		/// Returns the number of rows affected.
		/// </returns>
		public virtual int UpdateDataSet(tblRuleDataSet dataSetUpdate)
		{
			// Rebinding before each call picks up any connection or transaction set after
			// construction.
			m_tblRuleAdapter.UseConnectionAndTransaction(DbConnection);
			
			// The return value is the count of rule rows written; zero when nothing changed.
			return m_tblRuleAdapter.Update(dataSetUpdate);
		}

		/// <summary>
		/// Gets all the tblRule records.
		/// </summary><param name="dataSetFill" type="CYVETO.SQLAuditor.RAD.Data.tblRuleDataSet">
		///     <para>
		/// The typed data set to contain the tblRule records.
		/// </para>
		/// </param><returns>
		/// Returns the number of elements found.
		/// </returns>
		public virtual int GetAll(tblRuleDataSet dataSetFill)
		{
			m_tblRuleAdapter.UseConnectionAndTransaction(DbConnection);
			
			return m_tblRuleAdapter.Fill(dataSetFill);
		}
		/// <summary>
		/// Gets the record/s based on the RuleID denoted by the RuleID parameter.
		/// </summary><param name="dataSetFill" type="CYVETO.SQLAuditor.RAD.Data.tblRuleDataSet">
		///     <para>
		/// The typed data set to contain the tblRule records.
		/// </para>
		/// </param><param name="RuleID" type="string">
		///     <para>
		/// The field for the RuleID.
		/// </para>
		/// </param><returns>
		/// Returns the number of elements found.
		/// </returns>
		public virtual int GetByRuleID(tblRuleDataSet dataSetFill, string RuleID)
		{
			m_tblRuleAdapter.UseConnectionAndTransaction(DbConnection);
			
			// The keyed fill lives on the adapter base type, which the field's type inherits;
			// RuleID is a string key here, not an int.
			return m_tblRuleAdapter.FillByRuleID(dataSetFill, RuleID);
		}
		/// <summary>
		/// Gets the tblRule records based on the specified Query Definition.
		/// </summary><param name="dataSetFill" type="System.Data.DataSet">
		///     <para>
		/// The typed data set to contain the tblRule records.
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
			m_tblRuleAdapter.UseConnectionAndTransaction(DbConnection);
			
			// The caller's untyped DataSet receives the query result.
			return m_tblRuleAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
	}
}

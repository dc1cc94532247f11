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
	/// Contains the base functionality for the schemaUserDataTypesService Business Service. 
	/// </summary>
	public abstract partial class schemaUserDataTypesServiceBase : BusinessServiceObject
	{
		protected schemaUserDataTypesDataAdapter m_schemaUserDataTypesAdapter;
		/// <summary>
		/// The constructor for the schemaUserDataTypesServiceBase Business Service class.
		/// </summary>
		public schemaUserDataTypesServiceBase(): base()
		{
			// The default constructor opens its own connection; the adapter is built after
			// DbConnection is set, since it receives that connection.
			DbConnection = new DatabaseConnection(DataObjectFactory.CreateConnection());
			m_schemaUserDataTypesAdapter = new schemaUserDataTypesDataAdapter(DbConnection);
		}

		/// <summary>
		/// The constructor that can use a Database Connection passed into it.
		/// </summary><param name="connection" type="DatabaseConnection">
		///     <para>
		/// The Database Connection to use.
		/// </para>
		/// </param>
		public schemaUserDataTypesServiceBase(DatabaseConnection connection)
		{
			// Adopting the caller's connection first lets this service share the caller's
			// transaction.
			UseConnectionAndTransaction(connection );
			
			// The adapter uses the passed connection, so no new connection is created in this
			// path.
			m_schemaUserDataTypesAdapter = new schemaUserDataTypesDataAdapter(connection);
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
		/// Updates the schemaUserDataTypes data set.
		/// </summary><param name="dataSetUpdate" type="CYVETO.SQLAuditor.RAD.Data.schemaUserDataTypesDataSet">
		///     <para>
		/// The data set to update the DB with.
		/// </para>
		/// </param><returns>
		/// Returns the number of rows affected.
		/// </returns>
		public virtual int UpdateDataSet(schemaUserDataTypesDataSet dataSetUpdate)
		{
			// Rebinding before each call picks up any connection or transaction set after
			// construction.
			m_schemaUserDataTypesAdapter.UseConnectionAndTransaction(DbConnection);
			
			// The return value is the count of rows written; zero when nothing changed.
			return m_schemaUserDataTypesAdapter.Update(dataSetUpdate);
		}

		/// <summary>
		/// Gets all the schemaUserDataTypes records.
		/// </summary><param name="dataSetFill" type="CYVETO.SQLAuditor.RAD.Data.schemaUserDataTypesDataSet">
		///     <para>
		/// The typed data set to contain the schemaUserDataTypes records.
		/// </para>
		/// </param><returns>
		/// Returns the number of elements found.
		/// </returns>
		public virtual int GetAll(schemaUserDataTypesDataSet dataSetFill)
		{
			m_schemaUserDataTypesAdapter.UseConnectionAndTransaction(DbConnection);
			
			return m_schemaUserDataTypesAdapter.Fill(dataSetFill);
		}
		/// <summary>
		/// Gets the record/s based on the Owner and Name denoted by the Owner and Name parameters.
		/// </summary><param name="dataSetFill" type="CYVETO.SQLAuditor.RAD.Data.schemaUserDataTypesDataSet">
		///     <para>
		/// The typed data set to contain the schemaUserDataTypes records.
		/// </para>
		/// </param><param name="Owner" type="string">
		///     <para>
		/// The field for the Owner.
		/// </para>
		/// </param><param name="Name" type="string">
		///     <para>
		/// The field for the Name.
		/// </para>
		/// </param><returns>
		/// Returns the number of elements found.
		/// </returns>
		public virtual int GetByOwnerAndName(schemaUserDataTypesDataSet dataSetFill, string Owner, string Name)
		{
			m_schemaUserDataTypesAdapter.UseConnectionAndTransaction(DbConnection);
			
			// The keyed fill lives on the adapter base type, which the field's type inherits; the
			// record is keyed by Owner and Name together.
			return m_schemaUserDataTypesAdapter.FillByOwnerAndName(dataSetFill, Owner, Name);
		}
		/// <summary>
		/// Gets the schemaUserDataTypes records based on the specified Query Definition.
		/// </summary><param name="dataSetFill" type="System.Data.DataSet">
		///     <para>
		/// The typed data set to contain the schemaUserDataTypes records.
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
			m_schemaUserDataTypesAdapter.UseConnectionAndTransaction(DbConnection);
			
			// The caller's untyped DataSet receives the query result.
			return m_schemaUserDataTypesAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
	}
}

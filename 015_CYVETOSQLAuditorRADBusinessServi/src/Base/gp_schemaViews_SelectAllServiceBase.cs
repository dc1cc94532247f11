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
	/// Contains the base functionality for the gp_schemaViews_SelectAllService Business Service. 
	/// </summary>
	public abstract partial class gp_schemaViews_SelectAllServiceBase : BusinessServiceObject
	{
		protected gp_schemaViews_SelectAllDataAdapter m_gp_schemaViews_SelectAllAdapter;
		/// <summary>
		/// The constructor for the gp_schemaViews_SelectAllServiceBase Business Service class.
		/// </summary>
		public gp_schemaViews_SelectAllServiceBase(): base()
		{
			// The default constructor opens its own connection from the factory; the adapter must
			// be built after DbConnection is set, since it receives that connection.
			DbConnection = new DatabaseConnection(DataObjectFactory.CreateConnection());
			m_gp_schemaViews_SelectAllAdapter = new gp_schemaViews_SelectAllDataAdapter(DbConnection);
		}

		/// <summary>
		/// The constructor that can use a Database Connection passed into it.
		/// </summary><param name="connection" type="DatabaseConnection">
		///     <para>
		/// The Database Connection to use.
		/// </para>
		/// </param>
		public gp_schemaViews_SelectAllServiceBase(DatabaseConnection connection)
		{
			// Adopting the caller's connection first lets this service join the caller's
			// transaction, so several services can write in one unit of work.
			UseConnectionAndTransaction(connection );
			
			// The adapter is given the passed connection, so this service never creates a
			// connection of its own in this path.
			m_gp_schemaViews_SelectAllAdapter = new gp_schemaViews_SelectAllDataAdapter(connection);
		}

		/// <summary>
		/// Creates the data object factory.
		/// </summary><returns>
		/// Returns the DataObject Factory.
		/// </returns>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			// CreateDataObjectFactory supplies the factory that the default constructor reads
			// through DataObjectFactory to create its connection.
			return CommonFactory.CreateDataObjectFactory();
		}

		/// <summary>
		/// Updates the gp_schemaViews_SelectAll data set.
		/// </summary><param name="dataSetUpdate" type="CYVETO.SQLAuditor.RAD.Data.gp_schemaViews_SelectAllDataSet">
		///     <para>
		/// The data set to update the DB with.
		/// </para>
		/// </param><returns>
		/// Returns the number of rows affected.
		/// </returns>
		public virtual int UpdateDataSet(gp_schemaViews_SelectAllDataSet dataSetUpdate)
		{
			// Every call rebinds the adapter to DbConnection first, so a connection or transaction
			// set on the service after construction is picked up before the adapter runs.
			m_gp_schemaViews_SelectAllAdapter.UseConnectionAndTransaction(DbConnection);
			
			// The return value is the count of rows the adapter wrote, which is zero when the data
			// set holds no changes.
			return m_gp_schemaViews_SelectAllAdapter.Update(dataSetUpdate);
		}

		/// <summary>
		/// Gets all the gp_schemaViews_SelectAll records.
		/// </summary><param name="dataSetFill" type="CYVETO.SQLAuditor.RAD.Data.gp_schemaViews_SelectAllDataSet">
		///     <para>
		/// The typed data set to contain the gp_schemaViews_SelectAll records.
		/// </para>
		/// </param><returns>
		/// Returns the number of elements found.
		/// </returns>
		public virtual int GetAll(gp_schemaViews_SelectAllDataSet dataSetFill)
		{
			m_gp_schemaViews_SelectAllAdapter.UseConnectionAndTransaction(DbConnection);
			
			// The return value is the count of rows filled, which is zero when no record exists.
			return m_gp_schemaViews_SelectAllAdapter.Fill(dataSetFill);
		}
		/// <summary>
		/// Gets the record/s based on the Owner and Name denoted by the Owner and Name parameters.
		/// </summary><param name="dataSetFill" type="CYVETO.SQLAuditor.RAD.Data.gp_schemaViews_SelectAllDataSet">
		///     <para>
		/// The typed data set to contain the gp_schemaViews_SelectAll records.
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
		public virtual int GetByOwnerAndName(gp_schemaViews_SelectAllDataSet dataSetFill, string Owner, string Name)
		{
			m_gp_schemaViews_SelectAllAdapter.UseConnectionAndTransaction(DbConnection);
			
			// The keyed fill lives on the adapter base type, which the field's type inherits;
			// Owner and Name are passed through unchanged.
			return m_gp_schemaViews_SelectAllAdapter.FillByOwnerAndName(dataSetFill, Owner, Name);
		}
		/// <summary>
		/// Gets the gp_schemaViews_SelectAll records based on the specified Query Definition.
		/// </summary><param name="dataSetFill" type="System.Data.DataSet">
		///     <para>
		/// The typed data set to contain the gp_schemaViews_SelectAll records.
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
			m_gp_schemaViews_SelectAllAdapter.UseConnectionAndTransaction(DbConnection);
			
			// The target here is an untyped DataSet, so the caller decides which tables the query
			// result lands in.
			return m_gp_schemaViews_SelectAllAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
	}
}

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
	/// Contains the base functionality for the viewtblReservedWordSourceService Business Service. 
	/// </summary>
	public abstract partial class viewtblReservedWordSourceServiceBase : BusinessServiceObject
	{
		protected viewtblReservedWordSourceDataAdapter m_viewtblReservedWordSourceAdapter;
		/// <summary>
		/// The constructor for the viewtblReservedWordSourceServiceBase Business Service class.
		/// </summary>
		public viewtblReservedWordSourceServiceBase(): base()
		{
			// The default constructor opens its own connection from the factory; the adapter must
			// be built after DbConnection is set, since it receives that connection.
			DbConnection = new DatabaseConnection(DataObjectFactory.CreateConnection());
			m_viewtblReservedWordSourceAdapter = new viewtblReservedWordSourceDataAdapter(DbConnection);
		}

		/// <summary>
		/// The constructor that can use a Database Connection passed into it.
		/// </summary><param name="connection" type="DatabaseConnection">
		///     <para>
		/// The Database Connection to use.
		/// </para>
		/// </param>
		public viewtblReservedWordSourceServiceBase(DatabaseConnection connection)
		{
			// Adopting the caller's connection first lets this service join the caller's
			// transaction, so several services can write in one unit of work.
			UseConnectionAndTransaction(connection );
			
			// The adapter is given the passed connection, so this service never creates a
			// connection of its own in this path.
			m_viewtblReservedWordSourceAdapter = new viewtblReservedWordSourceDataAdapter(connection);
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
		/// Updates the viewtblReservedWordSource data set.
		/// </summary><param name="dataSetUpdate" type="CYVETO.SQLAuditor.RAD.Data.viewtblReservedWordSourceDataSet">
		///     <para>
		/// The data set to update the DB with.
		/// </para>
		/// </param><returns>
		/// Returns the number of rows affected.
		/// </returns>
		public virtual int UpdateDataSet(viewtblReservedWordSourceDataSet dataSetUpdate)
		{
			// Every call rebinds the adapter to DbConnection first, so a connection or transaction
			// set after construction is picked up before the adapter runs.
			m_viewtblReservedWordSourceAdapter.UseConnectionAndTransaction(DbConnection);
			
			// The return value is the count of rows written, which is zero when the data set holds
			// no changes.
			return m_viewtblReservedWordSourceAdapter.Update(dataSetUpdate);
		}

		/// <summary>
		/// Gets all the viewtblReservedWordSource records.
		/// </summary><param name="dataSetFill" type="CYVETO.SQLAuditor.RAD.Data.viewtblReservedWordSourceDataSet">
		///     <para>
		/// The typed data set to contain the viewtblReservedWordSource records.
		/// </para>
		/// </param><returns>
		/// Returns the number of elements found.
		/// </returns>
		public virtual int GetAll(viewtblReservedWordSourceDataSet dataSetFill)
		{
			m_viewtblReservedWordSourceAdapter.UseConnectionAndTransaction(DbConnection);
			
			// The return value is the count of rows filled, which is zero when the source is
			// empty.
			return m_viewtblReservedWordSourceAdapter.Fill(dataSetFill);
		}
		/// <summary>
		/// Gets the record/s based on the KeywordSourceID denoted by the KeywordSourceID parameter.
		/// </summary><param name="dataSetFill" type="CYVETO.SQLAuditor.RAD.Data.viewtblReservedWordSourceDataSet">
		///     <para>
		/// The typed data set to contain the viewtblReservedWordSource records.
		/// </para>
		/// </param><param name="KeywordSourceID" type="int">
		///     <para>
		/// The field for the KeywordSourceID.
		/// </para>
		/// </param><returns>
		/// Returns the number of elements found.
		/// </returns>
		public virtual int GetByKeywordSourceID(viewtblReservedWordSourceDataSet dataSetFill, int KeywordSourceID)
		{
			m_viewtblReservedWordSourceAdapter.UseConnectionAndTransaction(DbConnection);
			
			// The keyed fill lives on the adapter base type, which the field's type inherits;
			// KeywordSourceID is an int key.
			return m_viewtblReservedWordSourceAdapter.FillByKeywordSourceID(dataSetFill, KeywordSourceID);
		}
		/// <summary>
		/// Gets the viewtblReservedWordSource records based on the specified Query Definition.
		/// </summary><param name="dataSetFill" type="System.Data.DataSet">
		///     <para>
		/// The typed data set to contain the viewtblReservedWordSource records.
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
			m_viewtblReservedWordSourceAdapter.UseConnectionAndTransaction(DbConnection);
			
			// The target is an untyped DataSet, so the caller decides which tables the query
			// result lands in.
			return m_viewtblReservedWordSourceAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
	}
}

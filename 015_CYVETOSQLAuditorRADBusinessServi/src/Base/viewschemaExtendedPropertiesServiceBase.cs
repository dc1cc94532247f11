/*
 * Offers one typed data set through a data adapter held by the service. The constructors choose
 * the connection: one made by the data object factory, or one supplied by the caller. Each public
 * method re-binds the adapter to the current DbConnection first, then calls Update, Fill, a fill
 * filtered on seven string values, or FillByQuery, and returns the adapter's int result.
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
	public abstract partial class viewschemaExtendedPropertiesServiceBase : BusinessServiceObject
	{
		/// <summary>
		/// Set by both constructors; every public method uses it after re-binding it to
		/// DbConnection.
		/// </summary>
		protected viewschemaExtendedPropertiesDataAdapter m_viewschemaExtendedPropertiesAdapter;
		public viewschemaExtendedPropertiesServiceBase() : base()
		{
			// Makes a new connection from the factory, stores it as DbConnection, and builds the
			// adapter on that same object.
			this.DbConnection = new DatabaseConnection(this.DataObjectFactory.CreateConnection());
			m_viewschemaExtendedPropertiesAdapter = new viewschemaExtendedPropertiesDataAdapter(this.DbConnection);
		}
		
		public viewschemaExtendedPropertiesServiceBase(DatabaseConnection connection)
		{
			// Adopts the caller's connection, so this service shares the caller's DbConnection
			// rather than owning a new one.
			this.UseConnectionAndTransaction(connection);
			m_viewschemaExtendedPropertiesAdapter = new viewschemaExtendedPropertiesDataAdapter(connection);
		}
		
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}

		public virtual int UpdateDataSet(viewschemaExtendedPropertiesDataSet dataSetUpdate)
		{
			m_viewschemaExtendedPropertiesAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_viewschemaExtendedPropertiesAdapter.Update(dataSetUpdate);
		}
		
		public virtual int GetAll(viewschemaExtendedPropertiesDataSet dataSetFill)
		{
			m_viewschemaExtendedPropertiesAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_viewschemaExtendedPropertiesAdapter.Fill(dataSetFill);
		}
		
		/// <summary>
		/// The seven strings go to the adapter unchanged and in the same order: three type and name
		/// pairs, then Name. The adapter's fill method does the matching and returns the int that
		/// comes back here.
		/// </summary>
		public virtual int GetByLevel0TypeAndLevel0NameAndLevel1TypeAndLevel1NameAndLevel2TypeAndLevel2NameAndName(viewschemaExtendedPropertiesDataSet dataSetFill, string Level0Type, string Level0Name, string Level1Type, string Level1Name, string Level2Type, string Level2Name, string Name)
		{
			m_viewschemaExtendedPropertiesAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_viewschemaExtendedPropertiesAdapter.FillByLevel0TypeAndLevel0NameAndLevel1TypeAndLevel1NameAndLevel2TypeAndLevel2NameAndName(dataSetFill, Level0Type, Level0Name, Level1Type, Level1Name, Level2Type, Level2Name, Name);
		}
		
		/// <summary>
		/// Accepts an untyped DataSet, and the Query object carries the selection rules.
		/// </summary>
		public virtual int GetByQuery(System.Data.DataSet dataSetFill, global::RAD.AppFramework.QueryObjects.Query queryDefinition)
		{
			m_viewschemaExtendedPropertiesAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_viewschemaExtendedPropertiesAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
		

	}
}

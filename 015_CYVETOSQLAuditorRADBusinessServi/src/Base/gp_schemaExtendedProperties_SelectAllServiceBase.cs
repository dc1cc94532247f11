/*
 * Base service for the gp_schemaExtendedProperties_SelectAll data set that sends all reads and
 * updates through one data adapter. A constructor either creates the service's own connection from
 * the data-object factory or adopts one the caller passes in, and builds the adapter on that
 * connection. Each database method first rebinds the adapter to the service's current
 * DbConnection, then delegates to it and returns the adapter's integer result unchanged.
 */
using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;

using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.Data;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;
using CYVETO.SQLAuditor.RAD.BusinessService;

namespace CYVETO.SQLAuditor.RAD.BusinessService.Base
{
	/// <summary>
	/// The gp_schemaExtendedProperties_SelectAllServiceBase class is the base class for the gp_schemaExtendedProperties_SelectAllService class.
	/// It handles instance creation for the query service object.				
	/// </summary>
	public abstract partial class gp_schemaExtendedProperties_SelectAllServiceBase : BusinessServiceObject
	{
		/// <summary>
		/// Single adapter shared by every database method below, created once in the constructor.
		/// </summary>
		protected gp_schemaExtendedProperties_SelectAllDataAdapter m_gp_schemaExtendedProperties_SelectAllAdapter;
		#region Constructors
		public gp_schemaExtendedProperties_SelectAllServiceBase() : base()		
		{
			// The service's own DbConnection is built first because the adapter on the next line
			// is constructed on it.
			DbConnection = new DatabaseConnection(this.DataObjectFactory.CreateConnection());
			m_gp_schemaExtendedProperties_SelectAllAdapter = new gp_schemaExtendedProperties_SelectAllDataAdapter(DbConnection);
		}
		public gp_schemaExtendedProperties_SelectAllServiceBase(DatabaseConnection connection) : base()
		{
			// Takes over the caller's connection before the adapter is created on that same
			// connection.
			UseConnectionAndTransaction(connection);
			m_gp_schemaExtendedProperties_SelectAllAdapter = new gp_schemaExtendedProperties_SelectAllDataAdapter(connection);
		}
		#endregion
		#region Factory Methods
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{			
			return CommonFactory.CreateDataObjectFactory();
		}
		#endregion
		#region Database Methods
		public virtual int UpdateDataSet(gp_schemaExtendedProperties_SelectAllDataSet dataSetUpdate)
		{
			// Rebinding before every call keeps the adapter on whatever connection and transaction
			// the service holds at call time, even if they changed after construction.
			m_gp_schemaExtendedProperties_SelectAllAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_gp_schemaExtendedProperties_SelectAllAdapter.Update(dataSetUpdate);
		}

		public virtual int GetAll(gp_schemaExtendedProperties_SelectAllDataSet dataSetFill)
		{
			m_gp_schemaExtendedProperties_SelectAllAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_gp_schemaExtendedProperties_SelectAllAdapter.Fill(dataSetFill);
		}
		


		/// <summary>
		/// The seven strings are passed in this same order to the adapter's matching fill, which
		/// decides how each one filters.
		/// </summary>
		public virtual int GetByLevel0TypeAndLevel0NameAndLevel1TypeAndLevel1NameAndLevel2TypeAndLevel2NameAndName(gp_schemaExtendedProperties_SelectAllDataSet dataSetFill, string Level0Type, string Level0Name, string Level1Type, string Level1Name, string Level2Type, string Level2Name, string Name)
		{
			m_gp_schemaExtendedProperties_SelectAllAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_gp_schemaExtendedProperties_SelectAllAdapter.FillByLevel0TypeAndLevel0NameAndLevel1TypeAndLevel1NameAndLevel2TypeAndLevel2NameAndName(dataSetFill, Level0Type, Level0Name, Level1Type, Level1Name, Level2Type, Level2Name, Name);
		}
		
		/// <summary>
		/// Accepts any System.Data.DataSet rather than the typed one, and passes it to the adapter
		/// together with the Query definition.
		/// </summary>
		public virtual int GetByQuery(System.Data.DataSet dataSetFill, Query queryDefinition)
		{
			m_gp_schemaExtendedProperties_SelectAllAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_gp_schemaExtendedProperties_SelectAllAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
		#endregion
    }
}

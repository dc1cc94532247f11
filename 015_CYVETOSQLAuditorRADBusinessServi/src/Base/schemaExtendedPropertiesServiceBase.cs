/*
 * Serves schemaExtendedProperties rows through a schemaExtendedPropertiesDataAdapter held by the
 * service. Each call first runs UseConnectionAndTransaction on the adapter with the service's
 * DbConnection. It then runs the adapter's fill or update and returns its int result unchanged.
 * Besides whole-set and Query-based access, one method fills by a seven-part key.
 */
using System.Data;
using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Data;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.BusinessService;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;

namespace CYVETO.SQLAuditor.RAD.BusinessService.Base
{
	public abstract partial class schemaExtendedPropertiesServiceBase : BusinessServiceObject
	{
		protected schemaExtendedPropertiesDataAdapter m_schemaExtendedPropertiesAdapter;
		#region Constructors
		/// <summary>
		/// On the parameterless path, the service creates its own DatabaseConnection from
		/// DataObjectFactory and shares that wrapper with the adapter.
		/// </summary>
		public schemaExtendedPropertiesServiceBase() 
		{
			this.DbConnection = new DatabaseConnection(this.DataObjectFactory.CreateConnection());
			this.m_schemaExtendedPropertiesAdapter = new schemaExtendedPropertiesDataAdapter(this.DbConnection);
		}
		public schemaExtendedPropertiesServiceBase(DatabaseConnection connection)
		{
			this.UseConnectionAndTransaction(connection);
			this.m_schemaExtendedPropertiesAdapter = new schemaExtendedPropertiesDataAdapter(connection);
		}
		#endregion

		#region CreateDataObjectFactory
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}
		#endregion
		
		#region CRUD methods
		public virtual int UpdateDataSet(schemaExtendedPropertiesDataSet dataSetUpdate)
		{
			this.m_schemaExtendedPropertiesAdapter.UseConnectionAndTransaction(this.DbConnection);
			return this.m_schemaExtendedPropertiesAdapter.Update(dataSetUpdate);
		}
	
		public virtual int GetAll(schemaExtendedPropertiesDataSet dataSetFill)
		{
			this.m_schemaExtendedPropertiesAdapter.UseConnectionAndTransaction(this.DbConnection);
			return this.m_schemaExtendedPropertiesAdapter.Fill(dataSetFill);
		}
	
		/// <summary>
		/// The seven strings pass straight through, in the same order, to the adapter's matching
		/// fill. Because all seven are strings, swapping two arguments still compiles and would
		/// silently filter on the wrong columns.
		/// </summary>
		public virtual int GetByLevel0TypeAndLevel0NameAndLevel1TypeAndLevel1NameAndLevel2TypeAndLevel2NameAndName(schemaExtendedPropertiesDataSet dataSetFill, string Level0Type, string Level0Name, string Level1Type, string Level1Name, string Level2Type, string Level2Name, string Name)
		{
			this.m_schemaExtendedPropertiesAdapter.UseConnectionAndTransaction(this.DbConnection);
			return this.m_schemaExtendedPropertiesAdapter.FillByLevel0TypeAndLevel0NameAndLevel1TypeAndLevel1NameAndLevel2TypeAndLevel2NameAndName(dataSetFill, Level0Type, Level0Name, Level1Type, Level1Name, Level2Type, Level2Name, Name);
		}
		#endregion
	
		#region Query methods
		
		/// <summary>
		/// Fills any DataSet, not just the typed one, with rows chosen by the Query definition,
		/// after the usual re-bind.
		/// </summary>
		public virtual int GetByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			this.m_schemaExtendedPropertiesAdapter.UseConnectionAndTransaction(this.DbConnection);
			return this.m_schemaExtendedPropertiesAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
		#endregion
	}
}

/*
 * Serves one typed data set through one data adapter. Both constructors bind the adapter to a
 * DatabaseConnection, either made by the factory or supplied by the caller. Every public method,
 * including the lookup that filters on eight values, first re-binds the adapter to the service's
 * current DbConnection. It then delegates to Update, Fill, a filtered fill or FillByQuery and
 * returns the adapter's int result.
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
	public abstract partial class schemaKeysServiceBase : BusinessServiceObject
	{
		/// <summary>
		/// All database calls in this class go through this adapter, which both constructors
		/// create.
		/// </summary>
		protected schemaKeysDataAdapter m_schemaKeysAdapter;
		public schemaKeysServiceBase() : base()
		{
			this.DbConnection = new DatabaseConnection(this.DataObjectFactory.CreateConnection());
			m_schemaKeysAdapter = new schemaKeysDataAdapter(this.DbConnection);
		}
		
		public schemaKeysServiceBase(DatabaseConnection connection)
		{
			// The caller's connection is adopted here instead of a new one being made.
			this.UseConnectionAndTransaction(connection);
			m_schemaKeysAdapter = new schemaKeysDataAdapter(connection);
		}
		
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}

		public virtual int UpdateDataSet(schemaKeysDataSet dataSetUpdate)
		{
			m_schemaKeysAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_schemaKeysAdapter.Update(dataSetUpdate);
		}
		
		public virtual int GetAll(schemaKeysDataSet dataSetFill)
		{
			m_schemaKeysAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_schemaKeysAdapter.Fill(dataSetFill);
		}
		
		/// <summary>
		/// Passes all eight filter values, seven strings and the int Order, straight to the adapter
		/// in the same order. The adapter's matching fill method decides how they are applied, and
		/// its int result is returned.
		/// </summary>
		public virtual int GetByObjectOwnerAndObjectNameAndNameAndKeyColumnAndReferencedTableOwnerAndReferencedTableNameAndReferencedColumnAndOrder(schemaKeysDataSet dataSetFill, string ObjectOwner, string ObjectName, string Name, string KeyColumn, string ReferencedTableOwner, string ReferencedTableName, string ReferencedColumn, int Order)
		{
			// Re-binding keeps this lookup on the same connection as the other methods.
			m_schemaKeysAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_schemaKeysAdapter.FillByObjectOwnerAndObjectNameAndNameAndKeyColumnAndReferencedTableOwnerAndReferencedTableNameAndReferencedColumnAndOrder(dataSetFill, ObjectOwner, ObjectName, Name, KeyColumn, ReferencedTableOwner, ReferencedTableName, ReferencedColumn, Order);
		}
		
		/// <summary>
		/// Takes any DataSet, with the filtering described by the Query object.
		/// </summary>
		public virtual int GetByQuery(System.Data.DataSet dataSetFill, global::RAD.AppFramework.QueryObjects.Query queryDefinition)
		{
			m_schemaKeysAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_schemaKeysAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
		

	}
}

using System.Data;
using RAD.AppFramework;
using RAD.AppFramework.QueryObjects;
using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;
using DataAccess = CYVETO.SQLAuditor.RAD.DataAccess;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.Data;

namespace CYVETO.SQLAuditor.RAD.BusinessService.Base
{
	#pragma warning disable 1591
	/// <summary>
	/// Business service base class for the qryMenuLevel1 table.
	/// </summary>
	public abstract partial class qryMenuLevel1ServiceBase : BusinessServiceObject
	{
		protected qryMenuLevel1DataAdapter m_qryMenuLevel1Adapter;
		/// <summary>
		/// Without a supplied connection, the service builds its own from the factory.
		/// </summary>
		public qryMenuLevel1ServiceBase()
		{
			this.DbConnection = new DatabaseConnection(this.DataObjectFactory.CreateConnection());
			this.m_qryMenuLevel1Adapter = new qryMenuLevel1DataAdapter(this.DbConnection);
		}
		
		/// <summary>
		/// Shares the given connection, and any transaction on it, with the adapter.
		/// </summary>
		public qryMenuLevel1ServiceBase(DatabaseConnection connection)
		{
			this.UseConnectionAndTransaction(connection);
			this.m_qryMenuLevel1Adapter = new qryMenuLevel1DataAdapter(connection);
		}
		
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}
		
	#region PublicMethods
	
		///<summary>
		/// Updates the underlying database table using the changes in the supplied data set.
		///</summary>
		public virtual int UpdateDataSet(qryMenuLevel1DataSet dataSetUpdate)
		{
			// Rebinding before Update keeps the save inside the current transaction.
			this.m_qryMenuLevel1Adapter.UseConnectionAndTransaction(this.DbConnection);
			return this.m_qryMenuLevel1Adapter.Update(dataSetUpdate);
		}
		
		///<summary>
		/// Retrieves all records from the underlying database table populating the supplied data set.
		///</summary>
		public virtual int GetAll(qryMenuLevel1DataSet dataSetFill)
		{
			// The adapter is rebound before each read as well as each write.
			this.m_qryMenuLevel1Adapter.UseConnectionAndTransaction(this.DbConnection);
			return this.m_qryMenuLevel1Adapter.Fill(dataSetFill);
		}
		
		///<summary>
		/// Retrieves data from the underlying database table, filtered by the specified MenuID, populating the supplied data set.
		///</summary>
		public virtual int GetByMenuID(qryMenuLevel1DataSet dataSetFill, int MenuID)
		{
			// FillByMenuID is declared on the base adapter, not on the
			// derived adapter type, which inherits it.
			this.m_qryMenuLevel1Adapter.UseConnectionAndTransaction(this.DbConnection);
			return this.m_qryMenuLevel1Adapter.FillByMenuID(dataSetFill, MenuID);
		}


		///<summary>
		/// Retrieves the records from the underlying database table that, when combined with the query filter string formed from the specified query definition, populates the supplied data set.
		///</summary>
		public virtual int GetByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			// The results go into a plain DataSet, so the caller must know the column layout.
			this.m_qryMenuLevel1Adapter.UseConnectionAndTransaction(this.DbConnection);
			return this.m_qryMenuLevel1Adapter.FillByQuery(dataSetFill, queryDefinition);
		}
#endregion
	}
	#pragma warning restore 1591
}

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
	/// Business service base class for the gp_tblReservedWords_SelectAll table.
	/// </summary>
	public abstract partial class gp_tblReservedWords_SelectAllServiceBase : BusinessServiceObject
	{
		protected gp_tblReservedWords_SelectAllDataAdapter m_gp_tblReservedWords_SelectAllAdapter;
		/// <summary>
		/// Builds a private connection; no outside transaction is involved.
		/// </summary>
		public gp_tblReservedWords_SelectAllServiceBase()
		{
			this.DbConnection = new DatabaseConnection(this.DataObjectFactory.CreateConnection());
			this.m_gp_tblReservedWords_SelectAllAdapter = new gp_tblReservedWords_SelectAllDataAdapter(this.DbConnection);
		}
		
		/// <summary>
		/// Use this to run on the caller's connection and transaction.
		/// </summary>
		public gp_tblReservedWords_SelectAllServiceBase(DatabaseConnection connection)
		{
			this.UseConnectionAndTransaction(connection);
			this.m_gp_tblReservedWords_SelectAllAdapter = new gp_tblReservedWords_SelectAllDataAdapter(connection);
		}
		
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}
		
	#region PublicMethods
	
		///<summary>
		/// Updates the underlying database table using the changes in the supplied data set.
		///</summary>
		public virtual int UpdateDataSet(gp_tblReservedWords_SelectAllDataSet dataSetUpdate)
		{
			// The connection and transaction are re-applied before each call because they can be
			// replaced after construction.
			this.m_gp_tblReservedWords_SelectAllAdapter.UseConnectionAndTransaction(this.DbConnection);
			return this.m_gp_tblReservedWords_SelectAllAdapter.Update(dataSetUpdate);
		}
		
		///<summary>
		/// Retrieves all records from the underlying database table populating the supplied data set.
		///</summary>
		public virtual int GetAll(gp_tblReservedWords_SelectAllDataSet dataSetFill)
		{
			// Rebinds before reading so the read sees the current transaction.
			this.m_gp_tblReservedWords_SelectAllAdapter.UseConnectionAndTransaction(this.DbConnection);
			return this.m_gp_tblReservedWords_SelectAllAdapter.Fill(dataSetFill);
		}
		
		///<summary>
		/// Retrieves data from the underlying database table, filtered by the specified KeywordID, populating the supplied data set.
		///</summary>
		public virtual int GetByKeywordID(gp_tblReservedWords_SelectAllDataSet dataSetFill, string KeywordID)
		{
			// The key here is a string, unlike the integer keys in the other services.
			this.m_gp_tblReservedWords_SelectAllAdapter.UseConnectionAndTransaction(this.DbConnection);
			// FillByKeywordID is declared on the base adapter type, which the field's type inherits.
			return this.m_gp_tblReservedWords_SelectAllAdapter.FillByKeywordID(dataSetFill, KeywordID);
		}


		///<summary>
		/// Retrieves the records from the underlying database table that, when combined with the query filter string formed from the specified query definition, populates the supplied data set.
		///</summary>
		public virtual int GetByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			// The filter comes from the query definition and fills an untyped data set.
			this.m_gp_tblReservedWords_SelectAllAdapter.UseConnectionAndTransaction(this.DbConnection);
			return this.m_gp_tblReservedWords_SelectAllAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
#endregion
	}
	#pragma warning restore 1591
}

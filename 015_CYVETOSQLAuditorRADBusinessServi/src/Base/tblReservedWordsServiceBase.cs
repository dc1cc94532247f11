using System;
using System.Data;
using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.Data;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;

namespace CYVETO.SQLAuditor.RAD.BusinessService.Base
{
	/// <summary>
	/// Base class BusinessServiceObject which defines business service operations for tblReservedWords table.
	/// </summary>
	public abstract partial class tblReservedWordsServiceBase : BusinessServiceObject  {
		protected tblReservedWordsDataAdapter m_tblReservedWordsAdapter;

		/// <summary>
		/// Opens a private connection from the factory and binds the adapter to it, so every
		/// operation runs over this one connection.
		/// </summary>
		public tblReservedWordsServiceBase()
		{
			DbConnection = new DatabaseConnection(this.DataObjectFactory.CreateConnection());
			m_tblReservedWordsAdapter = new tblReservedWordsDataAdapter(DbConnection);
		}

		/// <summary>
		/// Takes the caller's connection so several services can work in one transaction.
		/// </summary>
		public tblReservedWordsServiceBase(DatabaseConnection connection)
		{
			// The connection is adopted before the adapter is created, so both refer to the same
			// connection.
			this.UseConnectionAndTransaction(connection);
			m_tblReservedWordsAdapter = new tblReservedWordsDataAdapter(connection);
		}

		/// <summary>
		/// Create the appropriate Data Object Factory.
		/// </summary>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}
				
		/// <summary>
		/// Adapter for updating tblReservedWords dataset.
		/// </summary>
		public virtual int UpdateDataSet(tblReservedWordsDataSet dataSetUpdate)
		{
			// Rebinds on each call so the update follows the service's current connection and
			// transaction.
			m_tblReservedWordsAdapter.UseConnectionAndTransaction(DbConnection);
			return m_tblReservedWordsAdapter.Update(dataSetUpdate);
		}		

		/// <summary>
		/// Adapter for the fill method.
		/// </summary>
		/// <param name="dataSetFill">tblReservedWordsDataSet to fill.</param>
		public virtual int GetAll(tblReservedWordsDataSet dataSetFill)
		{
			// Rebinds before filling, the same as every other operation here.
			m_tblReservedWordsAdapter.UseConnectionAndTransaction(DbConnection);
			return m_tblReservedWordsAdapter.Fill(dataSetFill);
		}

		/// <summary>
		/// Fill tblReservedWordsDataSet by Select statement.
		/// </summary>
		/// <param name="dataSetFill">tblReservedWordsDataSet to fill.</param>
		public virtual int GetByKeywordID(tblReservedWordsDataSet dataSetFill, string KeywordID)
		{
			// KeywordID is a string key, passed through unchanged.
			m_tblReservedWordsAdapter.UseConnectionAndTransaction(DbConnection);
			return m_tblReservedWordsAdapter.FillByKeywordID(dataSetFill, KeywordID);
		}

		/// <summary>
		/// Fill tblReservedWordsDataSet by Select statement.
		/// </summary>
		/// <param name="dataSetFill">tblReservedWordsDataSet to fill.</param>
		public virtual int GetByKeywordSourceID(tblReservedWordsDataSet dataSetFill, int KeywordSourceID)
		{
			// KeywordSourceID is an int, unlike KeywordID, so callers must pass the right type to
			// each lookup.
			m_tblReservedWordsAdapter.UseConnectionAndTransaction(DbConnection);
			return m_tblReservedWordsAdapter.FillByKeywordSourceID(dataSetFill, KeywordSourceID);
		}

		/// <summary>
		/// Fill the dataset by a query definition.
		/// </summary>
		/// <param name="dataSetFill">Dataset for the query</param>
		public virtual int GetByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			// The result goes into a plain DataSet, so the query definition decides the tables and
			// columns.
			m_tblReservedWordsAdapter.UseConnectionAndTransaction(DbConnection);
			return m_tblReservedWordsAdapter.FillByQuery(dataSetFill,queryDefinition);
		}
	}
}

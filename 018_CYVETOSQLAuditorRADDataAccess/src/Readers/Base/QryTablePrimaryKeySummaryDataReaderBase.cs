using System;
using System.Data;
using System.Data.OleDb;
using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	/// <summary>
	/// Typed reader over per-table summaries with an index count and a primary key flag.
	/// </summary>
	public class QryTablePrimaryKeySummaryDataReaderBase : StronglyTypedDataReader
	{
		protected int m_TableIndexCountOrdinal;
		protected int m_PrimaryKeyOrdinal;
		protected int m_TableNameOrdinal;

		public QryTablePrimaryKeySummaryDataReaderBase() : base()
		{
			DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
			this.Connection = objFactory.CreateConnection();
		}

		#region Read only properties
		/// <summary>
		///   gets the TableIndexCount value 
		/// </summary>
		/// <value>The TableIndexCount value in the Data Reader</value>
		public Int32 TableIndexCount
		{
			get 
			{ 
				// A null TableIndexCount is reported as StrongTypingException; check
				// IsTableIndexCountNull first.
				try {return (Int32)DataRecord[m_TableIndexCountOrdinal]; }
				catch (InvalidCastException e) { throw new StrongTypingException("Cannot get value because it is DBNull.", e); }
			}
		}
		/// <summary>
		///   gets the PrimaryKey value 
		/// </summary>
		/// <value>The PrimaryKey value in the Data Reader</value>
		public Boolean PrimaryKey
		{
			// PrimaryKey has no null guard and no null check method, so a DBNull raises
			// InvalidCastException.
			get { return (Boolean)DataRecord[m_PrimaryKeyOrdinal]; }
		}
		/// <summary>
		///   gets the TableName value 
		/// </summary>
		/// <value>The TableName value in the Data Reader</value>
		public String TableName
		{
			get 
			{ 
				try {return (String)DataRecord[m_TableNameOrdinal]; }
				catch (InvalidCastException e) { throw new StrongTypingException("Cannot get value because it is DBNull.", e); }
			}
		}
		#endregion

		#region Protected Methods
		protected override void SetColumnOrdinals()
		{
			m_TableIndexCountOrdinal = DataReader.GetOrdinal("TableIndexCount");
			m_PrimaryKeyOrdinal = DataReader.GetOrdinal("PrimaryKey");
			m_TableNameOrdinal = DataReader.GetOrdinal("TableName");
		}
		#endregion

		#region Custom Reader Methods
		/// <summary>
		/// This method will select all the records using the select all stored procedure and return a datareader with all the results.
		/// </summary>
		/// <returns>WhetherRecordFound</returns>
		public bool SelectAll()
		{
			DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = objFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			// This reader offers no keyed select, only all rows or a built query.
			CommandSelect.CommandText = "gp_QryTablePrimaryKeySummary_SelectAll";
			return OpenReader();
		}

		/// <summary>
		/// Starts building a dynamic query
		/// </summary>
		/// <returns>WhetherRecordFound</returns>
		public bool SelectByQuery(Query queryDefinition)
		{
			DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = objFactory.CreateCommand(Connection, CommandType.Text);
			//Sets the table name if it isn't specified in the query
			if (queryDefinition.TableName.Length == 0)
				queryDefinition.TableName = "viewQryTablePrimaryKeySummary";
			queryDefinition.BuildCommand(CommandSelect);
			return OpenReader();
		}
		public bool IsTableIndexCountNull()
		{
			return DataRecord.IsDBNull(m_TableIndexCountOrdinal);
		}
		public bool IsTableNameNull()
		{
			return DataRecord.IsDBNull(m_TableNameOrdinal);
		}
		
		#endregion
	}
}

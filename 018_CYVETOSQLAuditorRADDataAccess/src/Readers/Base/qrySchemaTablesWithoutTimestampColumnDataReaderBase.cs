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
	/// Typed reader listing the tables that have no timestamp column; each row carries only a table
	/// name.
	/// </summary>
	public class qrySchemaTablesWithoutTimestampColumnDataReaderBase : StronglyTypedDataReader
	{
		protected int m_TableNameOrdinal;

		public qrySchemaTablesWithoutTimestampColumnDataReaderBase() : base()
		{
			DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
			this.Connection = objFactory.CreateConnection();
		}

		#region Read only properties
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
			// This is the only column the reader requires, so any result set with a TableName
			// column can be read.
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
			// A false return means that no table lacks a timestamp column.
			CommandSelect.CommandText = "gp_qrySchemaTablesWithoutTimestampColumn_SelectAll";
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
				queryDefinition.TableName = "viewqrySchemaTablesWithoutTimestampColumn";
			queryDefinition.BuildCommand(CommandSelect);
			return OpenReader();
		}
		public bool IsTableNameNull()
		{
			return DataRecord.IsDBNull(m_TableNameOrdinal);
		}
		
		#endregion
	}
}

/*
 * Reads rows holding a table name and a column name through StronglyTypedDataReader, exposing
 * typed string properties and DBNull checks. The constructor creates a connection from
 * CommonFactory. SelectAll or SelectByQuery set CommandSelect on that connection and call
 * OpenReader. SetColumnOrdinals caches the two column positions by name.
 */
using System;
using System.Data;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.DataAccess;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	public class qryReportRuleDateDataViolatesUserSettingsDataReaderBase : StronglyTypedDataReader
	{
		public qryReportRuleDateDataViolatesUserSettingsDataReaderBase()
		{
			 DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
			Connection = factory.CreateConnection();   		
		}
		/// <summary>
		/// Both stay 0 until SetColumnOrdinals runs, and until then both properties read the first
		/// column.
		/// </summary>
		protected int m_TableNameOrdinal;
		protected int m_ColumnNameOrdinal;
		/// <summary>
		/// A DBNull value fails the string cast and is rethrown as StrongTypingException; check
		/// IsTableNameNull first. ColumnName behaves the same way.
		/// </summary>
		public string TableName
		{
			get
			{
				try
				{
					return (string) DataRecord[m_TableNameOrdinal];
				}
				catch(System.InvalidCastException InvalidCastException)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", InvalidCastException);
				}
			}

		}
		public string ColumnName
		{
			get
			{
				try
				{
					return (string) DataRecord[m_ColumnNameOrdinal];
				}
				catch(System.InvalidCastException InvalidCastException)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", InvalidCastException);
				}
			}

		}
		/// <summary>
		/// GetOrdinal throws if the result set lacks either column.
		/// </summary>
		protected override void SetColumnOrdinals()
		{
			m_TableNameOrdinal = DataReader.GetOrdinal("TableName");
			m_ColumnNameOrdinal = DataReader.GetOrdinal("ColumnName");
		}
		/// <summary>
		/// Runs the fixed procedure name as a stored procedure; the returned bool comes from
		/// OpenReader.
		/// </summary>
		public bool SelectAll()
		{
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = factory.CreateCommand( Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_qryReportRuleDateDataViolatesUserSettings_SelectAll";
			return OpenReader();
		}

		/// <summary>
		/// An empty table name on the caller's Query is replaced with the generated view name and
		/// stays that way after the call.
		/// </summary>
		public bool SelectByQuery( Query queryDefinition )
		{
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = factory.CreateCommand( Connection, CommandType.Text );
			// if a table name was not supplied, then use the Generated View/Table as default
			if (queryDefinition.TableName.Length == 0)
				queryDefinition.TableName = "viewqryReportRuleDateDataViolatesUserSettings";
			queryDefinition.BuildCommand( CommandSelect );
			return OpenReader();
		}
		/// <summary>
		/// Checks for null data for TableName
		/// </summary>
		public bool IsTableNameNull()
		{
			return DataRecord.IsDBNull(m_TableNameOrdinal);
		}
		/// <summary>
		/// Checks for null data for ColumnName
		/// </summary>
		public bool IsColumnNameNull()
		{
			return DataRecord.IsDBNull(m_ColumnNameOrdinal);
		}
	}
}

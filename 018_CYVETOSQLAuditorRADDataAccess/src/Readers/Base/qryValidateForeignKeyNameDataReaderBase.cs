/*
 * Reads rows of the qryValidateForeignKeyName result as typed Name and Summary strings. A
 * connection comes from the common factory at construction. SelectAll or SelectByQuery then sets
 * CommandSelect and opens the reader, and SetColumnOrdinals finds both columns by name. Both
 * getters throw StrongTypingException on DBNull, which IsNameNull and IsSummaryNull let a caller
 * check beforehand.
 */
using System;
using System.Data;

using System.Data.OleDb;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	/// <summary>
	/// Strongly typed DataReader for qryValidateForeignKeyName stored procedure.
	/// </summary>
	public class qryValidateForeignKeyNameDataReaderBase : StronglyTypedDataReader
	{
		protected int m_NameOrdinal = 0;
		protected int m_SummaryOrdinal = 0;


		#region Constructor

		public qryValidateForeignKeyNameDataReaderBase()
		{
			// Get database connection from factory.
			DatabaseAccessObjectFactory DataObjectFactory = CommonFactory.CreateDataObjectFactory();
			Connection = DataObjectFactory.CreateConnection();
		}

		#endregion

		#region Properties

		public string Name
		{
			get
			{
				try
				{
					// A DBNull cell fails the string cast with InvalidCastException, which is
					// rethrown as StrongTypingException keeping the cause as inner exception.
					return (string)DataRecord[m_NameOrdinal];
				}
				catch (InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
				}
			}
		}

		public string Summary
		{
			get
			{
				try
				{
					return (string)DataRecord[m_SummaryOrdinal];
				}
				catch (InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
				}
			}
		}

		#endregion

		protected override void SetColumnOrdinals()
		{
			m_NameOrdinal = DataReader.GetOrdinal("Name");
			m_SummaryOrdinal = DataReader.GetOrdinal("Summary");
		}

		public bool SelectAll()
		{
			DatabaseAccessObjectFactory DataObjectFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = DataObjectFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_qryValidateForeignKeyName_SelectAll";

			return OpenReader();
		}

		public bool SelectByQuery(Query queryDefinition)
		{
			DatabaseAccessObjectFactory DataObjectFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = DataObjectFactory.CreateCommand(Connection, CommandType.Text);

			// A blank TableName is replaced with the default view name on the caller's Query
			// object before BuildCommand writes the SQL into CommandSelect.
			if(queryDefinition.TableName.Length == 0)
			{
				queryDefinition.TableName = "viewqryValidateForeignKeyName";
			}

			queryDefinition.BuildCommand(CommandSelect);

			return OpenReader();
		}




		#region Column Null Check Methods
		public bool IsNameNull()
		{
			return DataRecord.IsDBNull(m_NameOrdinal);
		}
		
		public bool IsSummaryNull()
		{
			return DataRecord.IsDBNull(m_SummaryOrdinal);
		}
		#endregion

	}

}

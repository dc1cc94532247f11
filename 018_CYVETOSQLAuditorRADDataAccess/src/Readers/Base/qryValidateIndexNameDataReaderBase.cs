/*
 * Reads rows of two strings, Name and Summary, from a stored procedure or from a caller's Query
 * against a default view. A connection is made once per instance. Each Select method attaches a
 * new command to it and returns OpenReader's result. After that, the properties read the current
 * record at positions SetColumnOrdinals looks up by column name.
 */
#region StyleCop Suppression - generated code
#pragma warning disable 1591
#endregion

using System;
using System.Data;
using System.Data.SqlClient;
using System.Data.OleDb;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	public class qryValidateIndexNameDataReaderBase : StronglyTypedDataReader
	{
		/// <summary>
		/// Both start at 0, so reading a property before SetColumnOrdinals runs would read column 0
		/// for either.
		/// </summary>
		protected int m_NameOrdinal;
		protected int m_SummaryOrdinal;

		public qryValidateIndexNameDataReaderBase()
		{
			DatabaseAccessObjectFactory daoFactory = CommonFactory.CreateDataObjectFactory();
			this.Connection = daoFactory.CreateConnection();
		}

		public string Name
		{
			get
			{    
				try
				{
					return (string)this.DataRecord[m_NameOrdinal];
				}
				catch(InvalidCastException ex)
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
					// A DBNull Summary fails the string cast and becomes StrongTypingException,
					// keeping the original exception as inner.
					return (string)this.DataRecord[m_SummaryOrdinal];
				}
				catch(InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
				}
			}
		}

		protected override void SetColumnOrdinals()
		{
			m_NameOrdinal = DataReader.GetOrdinal("Name");
			m_SummaryOrdinal = DataReader.GetOrdinal("Summary");
		}

		public bool SelectAll()
		{
			 DatabaseAccessObjectFactory daoFactory = CommonFactory.CreateDataObjectFactory();
			// CommandSelect is replaced on every call. The factory is also created anew each time
			// rather than kept in a field.
			this.CommandSelect = daoFactory.CreateCommand(this.Connection, System.Data.CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_qryValidateIndexName_SelectAll";
			return this.OpenReader();
		}

		public bool SelectByQuery(Query queryDefinition)
		{
			DatabaseAccessObjectFactory daoFactory = CommonFactory.CreateDataObjectFactory();
			this.CommandSelect = daoFactory.CreateCommand(this.Connection, System.Data.CommandType.Text);
			if(queryDefinition.TableName.Length == 0)
				queryDefinition.TableName = "viewqryValidateIndexName";

			queryDefinition.BuildCommand(CommandSelect);
			return this.OpenReader();
		}

		public bool IsNameNull()
		{
			return this.DataRecord.IsDBNull(m_NameOrdinal);
		}

		public bool IsSummaryNull()
		{
			return this.DataRecord.IsDBNull(m_SummaryOrdinal);
		}

	} // End of Class

} // End of Namespace
#pragma warning restore 1591

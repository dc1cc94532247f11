/*
 * Reads rows pairing a FileGroup name with an integer FileGroupCount. Rows come either all at once
 * from a stored procedure or as chosen by a caller's Query against a default view. The connection
 * comes from the constructor, and each Select call puts a new command on it and opens the reader.
 * The two properties read the current record at positions from SetColumnOrdinals.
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
	public class qryIndexFileGroupDataReaderBase : StronglyTypedDataReader
	{
		protected int m_FileGroupOrdinal;
		protected int m_FileGroupCountOrdinal;

		public qryIndexFileGroupDataReaderBase()
		{
			DatabaseAccessObjectFactory daoFactory = CommonFactory.CreateDataObjectFactory();
			this.Connection = daoFactory.CreateConnection();
		}

		public string FileGroup
		{
			get
			{    
				try
				{
					return (string)this.DataRecord[m_FileGroupOrdinal];
				}
				catch(InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
				}
			}
		}

		public int FileGroupCount
		{
			get
			{    
				try
				{
					// The count must be stored as an Int32 to unbox. DBNull or another type throws
					// and is rethrown as StrongTypingException.
					return (int)this.DataRecord[m_FileGroupCountOrdinal];
				}
				catch(InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
				}
			}
		}

		protected override void SetColumnOrdinals()
		{
			m_FileGroupOrdinal = DataReader.GetOrdinal("FileGroup");
			m_FileGroupCountOrdinal = DataReader.GetOrdinal("FileGroupCount");
		}

		public bool SelectAll()
		{
			 DatabaseAccessObjectFactory daoFactory = CommonFactory.CreateDataObjectFactory();
			this.CommandSelect = daoFactory.CreateCommand(this.Connection, System.Data.CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_qryIndexFileGroup_SelectAll";
			return this.OpenReader();
		}

		public bool SelectByQuery(Query queryDefinition)
		{
			DatabaseAccessObjectFactory daoFactory = CommonFactory.CreateDataObjectFactory();
			this.CommandSelect = daoFactory.CreateCommand(this.Connection, System.Data.CommandType.Text);
			// For example, a Query whose TableName is "" is set to "viewqryIndexFileGroup" before
			// BuildCommand, while "MyView" is kept.
			if(queryDefinition.TableName.Length == 0)
				queryDefinition.TableName = "viewqryIndexFileGroup";

			queryDefinition.BuildCommand(CommandSelect);
			return this.OpenReader();
		}

		public bool IsFileGroupNull()
		{
			return this.DataRecord.IsDBNull(m_FileGroupOrdinal);
		}

		/// <summary>
		/// Test this before reading FileGroupCount when the count may be DBNull, since that
		/// property throws on it.
		/// </summary>
		public bool IsFileGroupCountNull()
		{
			return this.DataRecord.IsDBNull(m_FileGroupCountOrdinal);
		}

	} // End of Class

} // End of Namespace
#pragma warning restore 1591

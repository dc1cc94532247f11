/*
 * Reads rows with an ID and a Name column, either from the
 * gp_qrySchemaTablesToRemoveInUnregisteredVersion_SelectAll procedure or from a text command built
 * from a Query. The constructor creates the connection, and each Select method puts a new
 * CommandSelect on it and calls OpenReader. SetColumnOrdinals stores the column positions the
 * typed properties read from the current record, so it must run before any property is used.
 */
using System;
using System.Data;
using System.Data.OleDb;
using CYVETO.SQLAuditor.RAD.Common;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	public class qrySchemaTablesToRemoveInUnregisteredVersionDataReaderBase : StronglyTypedDataReader
	{
		// Columns
		protected  int  m_IDOrdinal;
		protected  int  m_NameOrdinal;

		/// <summary>
		/// Initializes a new instance of the <see cref="qrySchemaTablesToRemoveInUnregisteredVersionDataReaderBase"/> class.
		/// </summary>
		public qrySchemaTablesToRemoveInUnregisteredVersionDataReaderBase() : base()
		{
			DatabaseAccessObjectFactory daoFactory = CommonFactory.CreateDataObjectFactory();
			Connection = daoFactory.CreateConnection();
		}

		/// <summary>
		/// ID
		/// </summary>
		public int ID
		{
			get
			{
				try
				{
					// A DBNull fails this cast with InvalidCastException, which is rethrown as
					// StrongTypingException. Call IsIDNull first to avoid it.
					return (int) DataRecord[m_IDOrdinal];
				}
				catch (InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
				}
			}
		}
		/// <summary>
		/// Name
		/// </summary>
		public string Name
		{
			get
			{
				try
				{
					return (string) DataRecord[m_NameOrdinal];
				}
				catch (InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
				}
			}
		}

		/// <summary>
		/// Sets the column ordinals.
		/// </summary>
		protected override void SetColumnOrdinals()
		{
			// Looked up by name, so column order does not matter. Example: columns Name, ID give
			// m_NameOrdinal 0 and m_IDOrdinal 1. A missing column makes GetOrdinal throw.
			m_IDOrdinal = DataReader.GetOrdinal("ID");
			m_NameOrdinal = DataReader.GetOrdinal("Name");
		}

		/// <summary>
		/// Selects all.
		/// </summary>
		public bool SelectAll()
		{
			DatabaseAccessObjectFactory daoFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = daoFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_qrySchemaTablesToRemoveInUnregisteredVersion_SelectAll";

			return OpenReader();
		}

		/// <summary>
		/// Selects the by query.
		/// </summary>
		public bool SelectByQuery(Query queryDefinition)
		{
			DatabaseAccessObjectFactory daoFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = daoFactory.CreateCommand(Connection, CommandType.Text);

			if (queryDefinition.TableName.Length == 0)
			{
				// An empty table name defaults to the view name, which is stored back into the
				// caller's Query.
				queryDefinition.TableName = "viewqrySchemaTablesToRemoveInUnregisteredVersion";
			}

			queryDefinition.BuildCommand(CommandSelect);
		
			return OpenReader();
		}

		/// <summary>
		/// Determines whether [is ID null].
		/// </summary>
		public bool IsIDNull()
		{
			return DataRecord.IsDBNull(m_IDOrdinal);
		}
		/// <summary>
		/// Determines whether [is name null].
		/// </summary>
		public bool IsNameNull()
		{
			return DataRecord.IsDBNull(m_NameOrdinal);
		}
	}
}

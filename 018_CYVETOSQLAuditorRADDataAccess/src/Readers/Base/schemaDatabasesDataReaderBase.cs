/*
 * Reads rows for a database, identified by a server name and a database name. Each row also
 * carries a current flag, version, collation, times processed, average seconds and last processed
 * date. SelectAll, SelectByQuery and SelectByDatabaseServerAndDatabaseName each build a new
 * CommandSelect on the connection created in the constructor and return OpenReader's result.
 * SetColumnOrdinals supplies the positions used by the typed accessors and null checks. Every
 * column except the bool DatabaseCurrent is read inside a try block that turns
 * InvalidCastException into StrongTypingException, and each of those columns has an Is...Null
 * method.
 */
using System;
using System.Data;
using System.Data.SqlTypes;
using System.Data.Common;
using System.Data.OleDb;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	/// <summary>
	/// The schemaDatabasesDataReaderBase class sets up the DataReader functionality for schemaDatabases.
	/// IMPORTANT: You should not modify this class (schemaDatabasesDataReaderBase). 
	/// If you need to customize the logic for schemaDatabases 	/// use the schemaDatabasesDataReader class instead since it contains all of the methods from this schemaDatabasesDataReaderBase class.
	/// </summary>
	public class schemaDatabasesDataReaderBase : StronglyTypedDataReader
	{
		#region Strongly Typed Ordinal Members
		/// <summary>
		/// These hold eight column positions, all set by SetColumnOrdinals and read by the
		/// accessors below. Each stays 0 until that method runs.
		/// </summary>
		protected int m_DatabaseServerOrdinal;
		protected int m_DatabaseNameOrdinal;
		protected int m_DatabaseCurrentOrdinal;
		protected int m_VersionOrdinal;
		protected int m_CollationOrdinal;
		protected int m_TimesProcessedOrdinal;
		protected int m_SecondsAverageOrdinal;
		protected int m_LastProcessedDateOrdinal;
		#endregion

		#region Constructors And Destructors
		/// <summary>
		/// The connection is made once here and reused by all three Select methods. Each of them
		/// replaces CommandSelect on it.
		/// </summary>
		public schemaDatabasesDataReaderBase()
		{
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
			Connection = factory.CreateConnection();
		}
		#endregion

		#region Type-Safe Column Value Accessors
		public string DatabaseServer
		{
			get
			{
				try
				{
					// A DBNull server name fails the string cast and is rethrown as
					// StrongTypingException. IsDatabaseServerNull avoids this.
					return ((string)(DataRecord[m_DatabaseServerOrdinal]));
				}
				catch (InvalidCastException icEx)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", icEx);
				}
			}
		}

		public string DatabaseName
		{
			get
			{
				try
				{
					return ((string)(DataRecord[m_DatabaseNameOrdinal]));
				}
				catch (InvalidCastException icEx)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", icEx);
				}
			}
		}

		public bool DatabaseCurrent
		{
			get
			{
				// This bool cast has no try block and no matching null check. A DBNull here
				// surfaces as a plain InvalidCastException.
				return ((bool)(DataRecord[m_DatabaseCurrentOrdinal]));
			}
		}

		public string Version
		{
			get
			{
				try
				{
					return ((string)(DataRecord[m_VersionOrdinal]));
				}
				catch (InvalidCastException icEx)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", icEx);
				}
			}
		}

		public string Collation
		{
			get
			{
				try
				{
					return ((string)(DataRecord[m_CollationOrdinal]));
				}
				catch (InvalidCastException icEx)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", icEx);
				}
			}
		}

		public int TimesProcessed
		{
			get
			{
				try
				{
					// Only an exact boxed Int32 unboxes here. DBNull and other numeric types both
					// end in StrongTypingException.
					return ((int)(DataRecord[m_TimesProcessedOrdinal]));
				}
				catch (InvalidCastException icEx)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", icEx);
				}
			}
		}

		public int SecondsAverage
		{
			get
			{
				try
				{
					// SecondsAverage is read the same way as TimesProcessed, as an exact Int32;
					// IsSecondsAverageNull tests for DBNull before reading.
					return ((int)(DataRecord[m_SecondsAverageOrdinal]));
				}
				catch (InvalidCastException icEx)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", icEx);
				}
			}
		}

		public DateTime LastProcessedDate
		{
			get
			{
				try
				{
					// Unboxing needs a boxed DateTime. A DBNull date throws and is rewrapped, so
					// check IsLastProcessedDateNull first.
					return ((DateTime)(DataRecord[m_LastProcessedDateOrdinal]));
				}
				catch (InvalidCastException icEx)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", icEx);
				}
			}
		}

		#endregion
				
		
		#region Column Ordinal Initialization
		/// <summary>
		/// Looking up by name lets the result set order its columns freely. For example, if
		/// Collation comes first, m_CollationOrdinal is 0. A missing name makes GetOrdinal fail,
		/// and the later fields keep their previous values.
		/// </summary>
		protected override void SetColumnOrdinals()
		{
			m_DatabaseServerOrdinal = DataReader.GetOrdinal("DatabaseServer");
			m_DatabaseNameOrdinal = DataReader.GetOrdinal("DatabaseName");
			m_DatabaseCurrentOrdinal = DataReader.GetOrdinal("DatabaseCurrent");
			m_VersionOrdinal = DataReader.GetOrdinal("Version");
			m_CollationOrdinal = DataReader.GetOrdinal("Collation");
			m_TimesProcessedOrdinal = DataReader.GetOrdinal("TimesProcessed");
			m_SecondsAverageOrdinal = DataReader.GetOrdinal("SecondsAverage");
			m_LastProcessedDateOrdinal = DataReader.GetOrdinal("LastProcessedDate");
		}
		#endregion

		#region DataReader Helpers
		public bool SelectAll()
		{
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = factory.CreateCommand(Connection, System.Data.CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_schemaDatabases_SelectAll";
			return OpenReader();
		}

		/// <summary>
		/// An empty TableName is set to the default view on the caller's Query object before
		/// BuildCommand receives CommandSelect. A null queryDefinition throws
		/// NullReferenceException at the length check.
		/// </summary>
		public bool SelectByQuery(Query queryDefinition)
		{
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = factory.CreateCommand(Connection, System.Data.CommandType.Text);
			if (queryDefinition.TableName.Length == 0)
			{
				queryDefinition.TableName = "viewschemaDatabases";
			}

			queryDefinition.BuildCommand(CommandSelect);
			return OpenReader();
		}

		public bool SelectByDatabaseServerAndDatabaseName(string DatabaseServer, string DatabaseName)
		{
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = factory.CreateCommand(Connection, System.Data.CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_schemaDatabases_SelectByDatabaseServerAndDatabaseName";
			// Both keys are bound as VarWChar with size 255, server first and then name. Keep that
			// order, since providers such as OLE DB bind parameters by position.
			CommandSelect.Parameters.Add(factory.CreateCommandParameter
				("@DatabaseServer", System.Data.OleDb.OleDbType.VarWChar, 255, DatabaseServer));
			CommandSelect.Parameters.Add(factory.CreateCommandParameter
				("@DatabaseName", System.Data.OleDb.OleDbType.VarWChar, 255, DatabaseName));
			return OpenReader();
		}

		#endregion
		
		#region Null Value Helpers
		/// <summary>
		/// Null checks cover the seven columns other than DatabaseCurrent. Each one reads the same
		/// position as its property.
		/// </summary>
		public bool IsDatabaseServerNull()
		{
			return DataRecord.IsDBNull(m_DatabaseServerOrdinal);
		}

		public bool IsDatabaseNameNull()
		{
			return DataRecord.IsDBNull(m_DatabaseNameOrdinal);
		}

		public bool IsVersionNull()
		{
			return DataRecord.IsDBNull(m_VersionOrdinal);
		}

		public bool IsCollationNull()
		{
			return DataRecord.IsDBNull(m_CollationOrdinal);
		}

		public bool IsTimesProcessedNull()
		{
			return DataRecord.IsDBNull(m_TimesProcessedOrdinal);
		}

		public bool IsSecondsAverageNull()
		{
			return DataRecord.IsDBNull(m_SecondsAverageOrdinal);
		}

		public bool IsLastProcessedDateNull()
		{
			return DataRecord.IsDBNull(m_LastProcessedDateOrdinal);
		}

		#endregion
	} //End of class schemaDatabasesDataReaderBase
}

/*
 * Reads database rows with eight columns: server and database names, a current flag, version,
 * collation, two integer counters and a last-processed date. One connection is made in the
 * constructor and reused by every Select method. Each Select method builds a fresh command on that
 * connection and returns OpenReader's result. SelectByDatabaseServerAndDatabaseName narrows the
 * rows through a stored procedure with two string parameters, while SelectByQuery uses a
 * caller-built text command. Values come from the current record at positions that
 * SetColumnOrdinals records by column name.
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
	public class gp_schemaDatabases_SelectAllDataReaderBase : StronglyTypedDataReader
	{
		/// <summary>
		/// Each ordinal is found by name, so the result columns may come in any order. They stay 0
		/// until SetColumnOrdinals runs.
		/// </summary>
		protected int m_DatabaseServerOrdinal;
		protected int m_DatabaseNameOrdinal;
		protected int m_DatabaseCurrentOrdinal;
		protected int m_VersionOrdinal;
		protected int m_CollationOrdinal;
		protected int m_TimesProcessedOrdinal;
		protected int m_SecondsAverageOrdinal;
		protected int m_LastProcessedDateOrdinal;

		public gp_schemaDatabases_SelectAllDataReaderBase()
		{
			DatabaseAccessObjectFactory daoFactory = CommonFactory.CreateDataObjectFactory();
			this.Connection = daoFactory.CreateConnection();
		}

		public string DatabaseServer
		{
			get
			{    
				try
				{
					return (string)this.DataRecord[m_DatabaseServerOrdinal];
				}
				catch(InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
				}
			}
		}

		public string DatabaseName
		{
			get
			{    
				try
				{
					return (string)this.DataRecord[m_DatabaseNameOrdinal];
				}
				catch(InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
				}
			}
		}

		public bool DatabaseCurrent
		{
			get
			{
				// Unlike the other properties, this one has no catch and no IsDatabaseCurrentNull
				// test. A DBNull here therefore surfaces as a plain InvalidCastException rather
				// than StrongTypingException.
				return (bool)this.DataRecord[m_DatabaseCurrentOrdinal];
			}
		}

		public string Version
		{
			get
			{    
				try
				{
					return (string)this.DataRecord[m_VersionOrdinal];
				}
				catch(InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
				}
			}
		}

		public string Collation
		{
			get
			{    
				try
				{
					return (string)this.DataRecord[m_CollationOrdinal];
				}
				catch(InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
				}
			}
		}

		public int TimesProcessed
		{
			get
			{    
				try
				{
					// Unboxing with (int) needs the stored value to be exactly Int32. A boxed
					// Int16 or Int64 also fails the cast and is reported through the same DBNull
					// message.
					return (int)this.DataRecord[m_TimesProcessedOrdinal];
				}
				catch(InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
				}
			}
		}

		public int SecondsAverage
		{
			get
			{    
				try
				{
					return (int)this.DataRecord[m_SecondsAverageOrdinal];
				}
				catch(InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
				}
			}
		}

		public DateTime LastProcessedDate
		{
			get
			{    
				try
				{
					// A DBNull date throws here. IsLastProcessedDateNull lets a caller skip the
					// read instead of catching StrongTypingException.
					return (DateTime)this.DataRecord[m_LastProcessedDateOrdinal];
				}
				catch(InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
				}
			}
		}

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

		public bool SelectAll()
		{
			 DatabaseAccessObjectFactory daoFactory = CommonFactory.CreateDataObjectFactory();
			// Each call builds a new command and assigns it to CommandSelect, replacing whatever
			// an earlier Select set.
			this.CommandSelect = daoFactory.CreateCommand(this.Connection, System.Data.CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_gp_schemaDatabases_SelectAll_SelectAll";
			return this.OpenReader();
		}

		public bool SelectByQuery(Query queryDefinition)
		{
			DatabaseAccessObjectFactory daoFactory = CommonFactory.CreateDataObjectFactory();
			this.CommandSelect = daoFactory.CreateCommand(this.Connection, System.Data.CommandType.Text);
			// A caller's Query with an empty TableName is pointed at the default view. A non-empty
			// name is left as given.
			if(queryDefinition.TableName.Length == 0)
				queryDefinition.TableName = "viewgp_schemaDatabases_SelectAll";

			queryDefinition.BuildCommand(CommandSelect);
			return this.OpenReader();
		}

		public bool SelectByDatabaseServerAndDatabaseName(string DatabaseServer, string DatabaseName)
		{
			DatabaseAccessObjectFactory daoFactory = CommonFactory.CreateDataObjectFactory();
			this.CommandSelect = daoFactory.CreateCommand(this.Connection, System.Data.CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_gp_schemaDatabases_SelectAll_SelectByDatabaseServerAndDatabaseName";
			// Both values go in as 255-character VarWChar parameters whose names must match the
			// stored procedure's. For example, server "SRV1" binds to @DatabaseServer and name
			// "Audit" binds to @DatabaseName, in that order.
			CommandSelect.Parameters.Add(daoFactory.CreateCommandParameter("@DatabaseServer", System.Data.OleDb.OleDbType.VarWChar, 255, DatabaseServer));
			CommandSelect.Parameters.Add(daoFactory.CreateCommandParameter("@DatabaseName", System.Data.OleDb.OleDbType.VarWChar, 255, DatabaseName));
			return this.OpenReader();
		}

		/// <summary>
		/// Each Is...Null test checks the current record only. Call it while the reader is on a row
		/// and before reading the matching property.
		/// </summary>
		public bool IsDatabaseServerNull()
		{
			return this.DataRecord.IsDBNull(m_DatabaseServerOrdinal);
		}

		public bool IsDatabaseNameNull()
		{
			return this.DataRecord.IsDBNull(m_DatabaseNameOrdinal);
		}

		public bool IsVersionNull()
		{
			return this.DataRecord.IsDBNull(m_VersionOrdinal);
		}

		public bool IsCollationNull()
		{
			return this.DataRecord.IsDBNull(m_CollationOrdinal);
		}

		public bool IsTimesProcessedNull()
		{
			return this.DataRecord.IsDBNull(m_TimesProcessedOrdinal);
		}

		public bool IsSecondsAverageNull()
		{
			return this.DataRecord.IsDBNull(m_SecondsAverageOrdinal);
		}

		public bool IsLastProcessedDateNull()
		{
			return this.DataRecord.IsDBNull(m_LastProcessedDateOrdinal);
		}

	} // End of Class

} // End of Namespace
#pragma warning restore 1591

using System;
using System.Data;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using System.Data.OleDb;

using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	///<summary>
	///Base DataReader class for qryScriptRuleDatatypeDatetimeToSmalldatetime
	///</summary>
	public class qryScriptRuleDatatypeDatetimeToSmalldatetimeDataReaderBase : StronglyTypedDataReader
	{
		protected int m_ReportItemIDOrdinal;
		protected int m_TableNameOrdinal;
		protected int m_ColumnNameOrdinal;
		protected int m_RuleIDOrdinal;

		public qryScriptRuleDatatypeDatetimeToSmalldatetimeDataReaderBase()
		{
			// Each reader opens its own connection from the shared factory, so opening one reader
			// leaves other readers' connections untouched.
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();
			Connection = dataObjectFactory.CreateConnection();
		}

		#region Get methods

		/// <summary>
		/// Gets the ReportItemID for the current record
		/// </summary>
		public System.Int32 ReportItemID
		{
			get
			{
				// No DBNull guard here; a null ReportItemID surfaces as a raw
				// InvalidCastException, not a StrongTypingException.
				return (System.Int32)DataRecord[m_ReportItemIDOrdinal];
			}
		}


		/// <summary>
		/// Gets the TableName for the current record
		/// </summary>
		public System.String TableName
		{
			get
			{
				// A DBNull value fails the string cast, so the catch turns it into a
				// StrongTypingException; call IsTableNameNull first to avoid it.
				try
				{
					return (System.String)DataRecord[m_TableNameOrdinal];
				}
				catch (InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}


		/// <summary>
		/// Gets the ColumnName for the current record
		/// </summary>
		public System.String ColumnName
		{
			get
			{
				try
				{
					return (System.String)DataRecord[m_ColumnNameOrdinal];
				}
				catch (InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}


		/// <summary>
		/// Gets the RuleID for the current record
		/// </summary>
		public System.String RuleID
		{
			get
			{
				try
				{
					return (System.String)DataRecord[m_RuleIDOrdinal];
				}
				catch (InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
		#endregion

		/// <summary>
		/// Ordinals are looked up by column name once per opened result, so a renamed or missing
		/// column fails here rather than inside a getter.
		/// </summary>
		protected override void SetColumnOrdinals()
		{
			m_ReportItemIDOrdinal = DataReader.GetOrdinal("ReportItemID");
			m_TableNameOrdinal = DataReader.GetOrdinal("TableName");
			m_ColumnNameOrdinal = DataReader.GetOrdinal("ColumnName");
			m_RuleIDOrdinal = DataReader.GetOrdinal("RuleID");
		}


		/// <summary>
		/// Selects all records in the table
		/// </summary>
		/// <remarks>
		/// A successfully opened data reader must be closed.
		/// </remarks>
		/// <returns>
		///	A <see langword="true"/> upon success; otherwise <see langword="false"/>.
		///	</returns>
		public bool SelectAll()
		{
			// Instantiate the CommandSelect property from factory
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();
			// Every select builds a fresh command, which replaces any parameters left over from an
			// earlier call.
			CommandSelect = dataObjectFactory.CreateCommand(Connection, CommandType.StoredProcedure);

			// Initialise the commmand select with store procedure parameter
			CommandSelect.CommandText = @"gp_qryScriptRuleDatatypeDatetimeToSmalldatetime_SelectAll";
			return OpenReader();
		}


		/// <summary>
		/// Selects records based on the QueryDefinition
		/// </summary>
		/// <returns>
		///	A <see langword="true"/> upon success; otherwise <see langword="false"/>.
		///	</returns>
		public bool SelectByQuery(Query queryDefinition)
		{
			// Instantiate the CommandSelect property with DatabaseAccessObjectFactory
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();
			// Query definitions are sent as text commands, not stored procedures, because
			// BuildCommand writes the SQL itself.
			CommandSelect = dataObjectFactory.CreateCommand(Connection, CommandType.Text);

			// Default the table to the default table name, if table name not set.
			if (queryDefinition.TableName.Length == 0)
			{
				queryDefinition.TableName = "viewqryScriptRuleDatatypeDatetimeToSmalldatetime";
			}

			// Instantiate the CommandSelect CommandText property with the filter command
			queryDefinition.BuildCommand(CommandSelect);
			return OpenReader();
		}


		/// <summary>
		/// Selects a record based on the Primary Constraint @ReportItemID
		/// </summary>
		/// <remarks>
		/// A successfully opened data reader must be closed.
		/// </remarks>
		/// <returns>
		///	A <see langword="true"/> upon success; otherwise <see langword="false"/>.
		///	</returns>
		public bool SelectByReportItemID(System.Int32 ReportItemID)
		{
			// Instantiate the CommandSelect property with DatabaseAccessObjectFactory
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = dataObjectFactory.CreateCommand(Connection, CommandType.StoredProcedure);

			// Initialise the commmand select with store procedure parameter
			CommandSelect.CommandText = @"gp_qryScriptRuleDatatypeDatetimeToSmalldatetime_SelectByReportItemID";

			// Create the CommandSelect @ReportItemID parameter
			CommandSelect.Parameters.Add(dataObjectFactory.CreateCommandParameter("@ReportItemID", OleDbType.Integer, ReportItemID));
			return OpenReader();
		}


		/// <summary>
		/// Checks for NULLs in the TableName Column
		/// </summary>
		/// <returns>
		///	A <see langword="true"/> if the record contains null values; otherwise <see langword="false"/>.
		///	</returns>
		public bool IsTableNameNull()
		{
			return DataRecord.IsDBNull(m_TableNameOrdinal);
		}


		/// <summary>
		/// Checks for NULLs in the ColumnName Column
		/// </summary>
		/// <returns>
		///	A <see langword="true"/> if the record contains null values; otherwise <see langword="false"/>.
		///	</returns>
		public bool IsColumnNameNull()
		{
			return DataRecord.IsDBNull(m_ColumnNameOrdinal);
		}


		/// <summary>
		/// Checks for NULLs in the RuleID Column
		/// </summary>
		/// <returns>
		///	A <see langword="true"/> if the record contains null values; otherwise <see langword="false"/>.
		///	</returns>
		public bool IsRuleIDNull()
		{
			return DataRecord.IsDBNull(m_RuleIDOrdinal);
		}
	}
}

/*
 * Reads stored-procedure rows: ID, name, owner, creation date, two flags and script text. Rows
 * come from one of three selects: all rows, a text command built from a Query, or a single ID. The
 * constructor makes the connection, and each select builds a new CommandSelect on it and calls
 * OpenReader. SetColumnOrdinals stores the seven column positions that the typed properties use on
 * the current record. ID, Name, Owner, CreateDate and SQLScript wrap a DBNull cast failure in
 * StrongTypingException and have Is...Null checks; Encrypted and StartUp have neither.
 */
using System;
using System.Data;
using System.Data.OleDb;
using CYVETO.SQLAuditor.RAD.Common;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	public class schemaStoredProceduresDataReaderBase : StronglyTypedDataReader
	{
		// Columns
		protected  int  m_IDOrdinal;
		protected  int  m_NameOrdinal;
		protected  int  m_OwnerOrdinal;
		protected  int  m_CreateDateOrdinal;
		protected  int  m_EncryptedOrdinal;
		protected  int  m_StartUpOrdinal;
		protected  int  m_SQLScriptOrdinal;

		/// <summary>
		/// Initializes a new instance of the <see cref="schemaStoredProceduresDataReaderBase"/> class.
		/// </summary>
		public schemaStoredProceduresDataReaderBase() : base()
		{
			// Created once; SelectAll, SelectByQuery and SelectByID all attach their commands to
			// this connection.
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
					// Unboxing DBNull to int throws InvalidCastException, rethrown here as
					// StrongTypingException; check IsIDNull first.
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
		/// Owner
		/// </summary>
		public string Owner
		{
			get
			{
				try
				{
					return (string) DataRecord[m_OwnerOrdinal];
				}
				catch (InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
				}
			}
		}
		/// <summary>
		/// CreateDate
		/// </summary>
		public DateTime CreateDate
		{
			get
			{
				try
				{
					// The stored value must already be a DateTime; DBNull or any other type ends
					// in StrongTypingException.
					return (DateTime) DataRecord[m_CreateDateOrdinal];
				}
				catch (InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
				}
			}
		}
		/// <summary>
		/// Encrypted
		/// </summary>
		public bool Encrypted
		{
			get
			{
				// No wrapping here, so DBNull in Encrypted throws a bare InvalidCastException, and
				// there is no IsEncryptedNull to test first.
				return (bool) DataRecord[m_EncryptedOrdinal];
			}
		}
		/// <summary>
		/// StartUp
		/// </summary>
		public bool StartUp
		{
			get
			{
				return (bool) DataRecord[m_StartUpOrdinal];
			}
		}
		/// <summary>
		/// SQLScript
		/// </summary>
		public string SQLScript
		{
			get
			{
				try
				{
					return (string) DataRecord[m_SQLScriptOrdinal];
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
			// All seven names must exist in the result set. Example: columns ID, Name, Owner in
			// that order give ordinals 0, 1 and 2.
			m_IDOrdinal = DataReader.GetOrdinal("ID");
			m_NameOrdinal = DataReader.GetOrdinal("Name");
			m_OwnerOrdinal = DataReader.GetOrdinal("Owner");
			m_CreateDateOrdinal = DataReader.GetOrdinal("CreateDate");
			m_EncryptedOrdinal = DataReader.GetOrdinal("Encrypted");
			m_StartUpOrdinal = DataReader.GetOrdinal("StartUp");
			m_SQLScriptOrdinal = DataReader.GetOrdinal("SQLScript");
		}

		/// <summary>
		/// Selects all.
		/// </summary>
		public bool SelectAll()
		{
			DatabaseAccessObjectFactory daoFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = daoFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_schemaStoredProcedures_SelectAll";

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
				// An empty table name defaults to the view name, which is written back into the
				// caller's Query.
				queryDefinition.TableName = "viewschemaStoredProcedures";
			}

			queryDefinition.BuildCommand(CommandSelect);
		
			return OpenReader();
		}

		/// <summary>
		/// Selects the by ID.
		/// </summary>
		public bool SelectByID(  int ID  )
		{
			DatabaseAccessObjectFactory daoFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = daoFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_schemaStoredProcedures_SelectByID";
			// The int argument is bound as an OleDb Integer, a 32-bit value, under the name @ID.
			CommandSelect.Parameters.Add(daoFactory.CreateCommandParameter("@ID", OleDbType.Integer, ID));
 

			return OpenReader();
		}

		/// <summary>
		/// Determines whether [is ID null].
		/// </summary>
		public bool IsIDNull()
		{
			// Returns true when the current record's ID is DBNull, which is the case where reading
			// ID would throw.
			return DataRecord.IsDBNull(m_IDOrdinal);
		}
		/// <summary>
		/// Determines whether [is name null].
		/// </summary>
		public bool IsNameNull()
		{
			return DataRecord.IsDBNull(m_NameOrdinal);
		}
		/// <summary>
		/// Determines whether [is owner null].
		/// </summary>
		public bool IsOwnerNull()
		{
			return DataRecord.IsDBNull(m_OwnerOrdinal);
		}
		/// <summary>
		/// Determines whether [is create date null].
		/// </summary>
		public bool IsCreateDateNull()
		{
			return DataRecord.IsDBNull(m_CreateDateOrdinal);
		}
		/// <summary>
		/// Determines whether [is SQL script null].
		/// </summary>
		public bool IsSQLScriptNull()
		{
			// Guards SQLScript the same way; the script text can be DBNull even when the other
			// columns hold values.
			return DataRecord.IsDBNull(m_SQLScriptOrdinal);
		}
	}
}

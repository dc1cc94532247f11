/*
 * Reads constraint rows: table name, owner, constraint name, text and two flag columns. Rows come
 * from one of three selects: all rows, a text command built from a Query, or a lookup by table
 * name, owner and constraint name. The constructor makes the connection, and each select puts a
 * new CommandSelect on it and calls OpenReader. SetColumnOrdinals caches the six column positions
 * that the typed properties read from the current record. The string properties turn a DBNull cast
 * failure into StrongTypingException and have matching Is...Null checks; the two bool properties
 * have neither.
 */
using System;
using System.Data;
using System.Data.OleDb;
using CYVETO.SQLAuditor.RAD.Common;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	public class schemaConstraintsDataReaderBase : StronglyTypedDataReader
	{
		// Columns
		protected  int  m_TableNameOrdinal;
		protected  int  m_TableOwnerOrdinal;
		protected  int  m_ConstraintNameOrdinal;
		protected  int  m_TextOrdinal;
		protected  int  m_CheckedOrdinal;
		protected  int  m_ExcludeOrdinal;

		/// <summary>
		/// Initializes a new instance of the <see cref="schemaConstraintsDataReaderBase"/> class.
		/// </summary>
		public schemaConstraintsDataReaderBase() : base()
		{
			// Created once here; every select method builds its command on this same connection.
			DatabaseAccessObjectFactory daoFactory = CommonFactory.CreateDataObjectFactory();
			Connection = daoFactory.CreateConnection();
		}

		/// <summary>
		/// TableName
		/// </summary>
		public string TableName
		{
			get
			{
				try
				{
					// A DBNull value fails the string cast, and the InvalidCastException is
					// wrapped in StrongTypingException; IsTableNameNull tells the caller
					// beforehand.
					return (string) DataRecord[m_TableNameOrdinal];
				}
				catch (InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
				}
			}
		}
		/// <summary>
		/// TableOwner
		/// </summary>
		public string TableOwner
		{
			get
			{
				try
				{
					return (string) DataRecord[m_TableOwnerOrdinal];
				}
				catch (InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
				}
			}
		}
		/// <summary>
		/// ConstraintName
		/// </summary>
		public string ConstraintName
		{
			get
			{
				try
				{
					return (string) DataRecord[m_ConstraintNameOrdinal];
				}
				catch (InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
				}
			}
		}
		/// <summary>
		/// Text
		/// </summary>
		public string Text
		{
			get
			{
				try
				{
					return (string) DataRecord[m_TextOrdinal];
				}
				catch (InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
				}
			}
		}
		/// <summary>
		/// Checked
		/// </summary>
		public bool Checked
		{
			get
			{
				// No try/catch and no null check here, so a DBNull in Checked surfaces as a plain
				// InvalidCastException rather than StrongTypingException.
				return (bool) DataRecord[m_CheckedOrdinal];
			}
		}
		/// <summary>
		/// Exclude
		/// </summary>
		public bool Exclude
		{
			get
			{
				return (bool) DataRecord[m_ExcludeOrdinal];
			}
		}

		/// <summary>
		/// Sets the column ordinals.
		/// </summary>
		protected override void SetColumnOrdinals()
		{
			// Each position is found by column name, so all six names must be present in whatever
			// the select returns. Example: a result set ordered Text, TableName gives
			// m_TextOrdinal 0 and m_TableNameOrdinal 1.
			m_TableNameOrdinal = DataReader.GetOrdinal("TableName");
			m_TableOwnerOrdinal = DataReader.GetOrdinal("TableOwner");
			m_ConstraintNameOrdinal = DataReader.GetOrdinal("ConstraintName");
			m_TextOrdinal = DataReader.GetOrdinal("Text");
			m_CheckedOrdinal = DataReader.GetOrdinal("Checked");
			m_ExcludeOrdinal = DataReader.GetOrdinal("Exclude");
		}

		/// <summary>
		/// Selects all.
		/// </summary>
		public bool SelectAll()
		{
			DatabaseAccessObjectFactory daoFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = daoFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_schemaConstraints_SelectAll";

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
				// An empty table name falls back to the view name, and that value stays on the
				// caller's Query after the call.
				queryDefinition.TableName = "viewschemaConstraints";
			}

			queryDefinition.BuildCommand(CommandSelect);
		
			return OpenReader();
		}

		/// <summary>
		/// Selects the by table name and table owner and constraint name.
		/// </summary>
		public bool SelectByTableNameAndTableOwnerAndConstraintName(  string TableName ,   string TableOwner ,   string ConstraintName  )
		{
			DatabaseAccessObjectFactory daoFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = daoFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_schemaConstraints_SelectByTableNameAndTableOwnerAndConstraintName";
			// The three key values go in as VarWChar parameters sized 255, in the order table
			// name, owner, constraint name. That order must match the procedure's parameter list.
			CommandSelect.Parameters.Add(daoFactory.CreateCommandParameter("@TableName", OleDbType.VarWChar, 255, TableName));
			CommandSelect.Parameters.Add(daoFactory.CreateCommandParameter("@TableOwner", OleDbType.VarWChar, 255, TableOwner));
			CommandSelect.Parameters.Add(daoFactory.CreateCommandParameter("@ConstraintName", OleDbType.VarWChar, 255, ConstraintName));
 

			return OpenReader();
		}

		/// <summary>
		/// Determines whether [is table name null].
		/// </summary>
		public bool IsTableNameNull()
		{
			// Callers check this before reading TableName to avoid the StrongTypingException on a
			// DBNull value.
			return DataRecord.IsDBNull(m_TableNameOrdinal);
		}
		/// <summary>
		/// Determines whether [is table owner null].
		/// </summary>
		public bool IsTableOwnerNull()
		{
			return DataRecord.IsDBNull(m_TableOwnerOrdinal);
		}
		/// <summary>
		/// Determines whether [is constraint name null].
		/// </summary>
		public bool IsConstraintNameNull()
		{
			return DataRecord.IsDBNull(m_ConstraintNameOrdinal);
		}
		/// <summary>
		/// Determines whether [is text null].
		/// </summary>
		public bool IsTextNull()
		{
			return DataRecord.IsDBNull(m_TextOrdinal);
		}
	}
}

using System;
using System.Data;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using System.Data.OleDb;

using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	///<summary>
	///Base DataReader class for gp_schemaConstraints_SelectAll
	///</summary>
	public class gp_schemaConstraints_SelectAllDataReaderBase : StronglyTypedDataReader
	{
		protected int m_TableNameOrdinal;
		protected int m_TableOwnerOrdinal;
		protected int m_ConstraintNameOrdinal;
		protected int m_TextOrdinal;
		protected int m_CheckedOrdinal;
		protected int m_ExcludeOrdinal;

		/// <summary>
		/// Each instance owns its own connection from the common factory.
		/// </summary>
		public gp_schemaConstraints_SelectAllDataReaderBase()
		{
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();
			Connection = dataObjectFactory.CreateConnection();
		}

		#region Get methods

		/// <summary>
		/// Gets the TableName for the current record
		/// </summary>
		public System.String TableName
		{
			get
			{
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
		/// Gets the TableOwner for the current record
		/// </summary>
		public System.String TableOwner
		{
			get
			{
				try
				{
					return (System.String)DataRecord[m_TableOwnerOrdinal];
				}
				catch (InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}


		/// <summary>
		/// Gets the ConstraintName for the current record
		/// </summary>
		public System.String ConstraintName
		{
			get
			{
				try
				{
					return (System.String)DataRecord[m_ConstraintNameOrdinal];
				}
				catch (InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}


		/// <summary>
		/// Gets the Text for the current record
		/// </summary>
		public System.String Text
		{
			get
			{
				try
				{
					return (System.String)DataRecord[m_TextOrdinal];
				}
				catch (InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}


		/// <summary>
		/// Gets the Checked for the current record
		/// </summary>
		public System.Boolean Checked
		{
			get
			{
				// Checked and Exclude are read without a null guard, so a DBNull bit column throws
				// InvalidCastException.
				return (System.Boolean)DataRecord[m_CheckedOrdinal];
			}
		}


		/// <summary>
		/// Gets the Exclude for the current record
		/// </summary>
		public System.Boolean Exclude
		{
			get
			{
				return (System.Boolean)DataRecord[m_ExcludeOrdinal];
			}
		}
		#endregion

		/// <summary>
		/// Maps six columns by name once the reader is open; any rename in the procedure or view
		/// breaks here first.
		/// </summary>
		protected override void SetColumnOrdinals()
		{
			m_TableNameOrdinal = DataReader.GetOrdinal("TableName");
			m_TableOwnerOrdinal = DataReader.GetOrdinal("TableOwner");
			m_ConstraintNameOrdinal = DataReader.GetOrdinal("ConstraintName");
			m_TextOrdinal = DataReader.GetOrdinal("Text");
			m_CheckedOrdinal = DataReader.GetOrdinal("Checked");
			m_ExcludeOrdinal = DataReader.GetOrdinal("Exclude");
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
			// The procedure name is fixed; it and the view below must exist under exactly these
			// names in the database.
			CommandSelect = dataObjectFactory.CreateCommand(Connection, CommandType.StoredProcedure);

			// Initialise the commmand select with store procedure parameter
			CommandSelect.CommandText = @"gp_gp_schemaConstraints_SelectAll_SelectAll";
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
			// A text command, so the query object's SQL runs against the view named below unless
			// the caller gives a table.
			CommandSelect = dataObjectFactory.CreateCommand(Connection, CommandType.Text);

			// Default the table to the default table name, if table name not set.
			if (queryDefinition.TableName.Length == 0)
			{
				queryDefinition.TableName = "viewgp_schemaConstraints_SelectAll";
			}

			// Instantiate the CommandSelect CommandText property with the filter command
			queryDefinition.BuildCommand(CommandSelect);
			return OpenReader();
		}


		/// <summary>
		/// Selects a record based on the Primary Constraint @TableName, @TableOwner, @ConstraintName
		/// </summary>
		/// <remarks>
		/// A successfully opened data reader must be closed.
		/// </remarks>
		/// <returns>
		///	A <see langword="true"/> upon success; otherwise <see langword="false"/>.
		///	</returns>
		public bool SelectByTableNameAndTableOwnerAndConstraintName(System.String TableName, System.String TableOwner, System.String ConstraintName)
		{
			// Instantiate the CommandSelect property with DatabaseAccessObjectFactory
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();
			// The three-part key needs all three parameters, added in the order the procedure
			// declares them, since OLE DB binds parameters by position.
			CommandSelect = dataObjectFactory.CreateCommand(Connection, CommandType.StoredProcedure);

			// Initialise the commmand select with store procedure parameter
			CommandSelect.CommandText = @"gp_gp_schemaConstraints_SelectAll_SelectByTableNameAndTableOwnerAndConstraintName";

			// Create the CommandSelect @TableName parameter
			CommandSelect.Parameters.Add(dataObjectFactory.CreateCommandParameter("@TableName", OleDbType.VarWChar, 255, TableName));

			// Create the CommandSelect @TableOwner parameter
			CommandSelect.Parameters.Add(dataObjectFactory.CreateCommandParameter("@TableOwner", OleDbType.VarWChar, 255, TableOwner));

			// Create the CommandSelect @ConstraintName parameter
			CommandSelect.Parameters.Add(dataObjectFactory.CreateCommandParameter("@ConstraintName", OleDbType.VarWChar, 255, ConstraintName));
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
		/// Checks for NULLs in the TableOwner Column
		/// </summary>
		/// <returns>
		///	A <see langword="true"/> if the record contains null values; otherwise <see langword="false"/>.
		///	</returns>
		public bool IsTableOwnerNull()
		{
			return DataRecord.IsDBNull(m_TableOwnerOrdinal);
		}


		/// <summary>
		/// Checks for NULLs in the ConstraintName Column
		/// </summary>
		/// <returns>
		///	A <see langword="true"/> if the record contains null values; otherwise <see langword="false"/>.
		///	</returns>
		public bool IsConstraintNameNull()
		{
			return DataRecord.IsDBNull(m_ConstraintNameOrdinal);
		}


		/// <summary>
		/// Checks for NULLs in the Text Column
		/// </summary>
		/// <returns>
		///	A <see langword="true"/> if the record contains null values; otherwise <see langword="false"/>.
		///	</returns>
		public bool IsTextNull()
		{
			return DataRecord.IsDBNull(m_TextOrdinal);
		}
	}
}

using System;
using System.Data;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using System.Data.OleDb;

using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	///<summary>
	///Base DataReader class for _zsVersion
	///</summary>
	public class _zsVersionDataReaderBase : StronglyTypedDataReader
	{
		protected int m_DateCreatedOrdinal;
		protected int m_VersionOrdinal;
		protected int m_DeveloperOrdinal;
		protected int m_RequiredChangeIDOrdinal;
		protected int m_NoteOrdinal;
		protected int m_DateUpdatedOrdinal;
		protected int m_EmpUpdatedOrdinal;

		/// <summary>
		/// A new connection per reader instance, taken from the shared data object factory.
		/// </summary>
		public _zsVersionDataReaderBase()
		{
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();
			Connection = dataObjectFactory.CreateConnection();
		}

		#region Get methods

		/// <summary>
		/// Gets the DateCreated for the current record
		/// </summary>
		public System.DateTime DateCreated
		{
			get
			{
				// DateCreated is the key column and has no DBNull guard, so a null would surface
				// as a raw InvalidCastException.
				return (System.DateTime)DataRecord[m_DateCreatedOrdinal];
			}
		}


		/// <summary>
		/// Gets the Version for the current record
		/// </summary>
		public System.String Version
		{
			get
			{
				try
				{
					return (System.String)DataRecord[m_VersionOrdinal];
				}
				catch (InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}


		/// <summary>
		/// Gets the Developer for the current record
		/// </summary>
		public System.String Developer
		{
			get
			{
				try
				{
					return (System.String)DataRecord[m_DeveloperOrdinal];
				}
				catch (InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}


		/// <summary>
		/// Gets the RequiredChangeID for the current record
		/// </summary>
		public System.Int32 RequiredChangeID
		{
			get
			{
				try
				{
					// RequiredChangeID must arrive as Int32; check IsRequiredChangeIDNull before
					// reading, or DBNull becomes a StrongTypingException.
					return (System.Int32)DataRecord[m_RequiredChangeIDOrdinal];
				}
				catch (InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}


		/// <summary>
		/// Gets the Note for the current record
		/// </summary>
		public System.String Note
		{
			get
			{
				try
				{
					return (System.String)DataRecord[m_NoteOrdinal];
				}
				catch (InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}


		/// <summary>
		/// Gets the DateUpdated for the current record
		/// </summary>
		public System.DateTime DateUpdated
		{
			get
			{
				// DateUpdated and EmpUpdated have no null guard or IsNull method; the result set
				// must always fill them.
				return (System.DateTime)DataRecord[m_DateUpdatedOrdinal];
			}
		}


		/// <summary>
		/// Gets the EmpUpdated for the current record
		/// </summary>
		public System.String EmpUpdated
		{
			get
			{
				return (System.String)DataRecord[m_EmpUpdatedOrdinal];
			}
		}
		#endregion

		/// <summary>
		/// Seven columns are mapped by name; their order in the result set does not matter, but
		/// every name must exist.
		/// </summary>
		protected override void SetColumnOrdinals()
		{
			m_DateCreatedOrdinal = DataReader.GetOrdinal("DateCreated");
			m_VersionOrdinal = DataReader.GetOrdinal("Version");
			m_DeveloperOrdinal = DataReader.GetOrdinal("Developer");
			m_RequiredChangeIDOrdinal = DataReader.GetOrdinal("RequiredChangeID");
			m_NoteOrdinal = DataReader.GetOrdinal("Note");
			m_DateUpdatedOrdinal = DataReader.GetOrdinal("DateUpdated");
			m_EmpUpdatedOrdinal = DataReader.GetOrdinal("EmpUpdated");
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
			CommandSelect = dataObjectFactory.CreateCommand(Connection, CommandType.StoredProcedure);

			// Initialise the commmand select with store procedure parameter
			CommandSelect.CommandText = @"gp__zsVersion_SelectAll";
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
			CommandSelect = dataObjectFactory.CreateCommand(Connection, CommandType.Text);

			// Default the table to the default table name, if table name not set.
			if (queryDefinition.TableName.Length == 0)
			{
				// The default table name is used only when the caller leaves TableName empty.
				queryDefinition.TableName = "view_zsVersion";
			}

			// Instantiate the CommandSelect CommandText property with the filter command
			queryDefinition.BuildCommand(CommandSelect);
			return OpenReader();
		}


		/// <summary>
		/// Selects a record based on the Primary Constraint @DateCreated
		/// </summary>
		/// <remarks>
		/// A successfully opened data reader must be closed.
		/// </remarks>
		/// <returns>
		///	A <see langword="true"/> upon success; otherwise <see langword="false"/>.
		///	</returns>
		public bool SelectByDateCreated(System.DateTime DateCreated)
		{
			// Instantiate the CommandSelect property with DatabaseAccessObjectFactory
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = dataObjectFactory.CreateCommand(Connection, CommandType.StoredProcedure);

			// Initialise the commmand select with store procedure parameter
			CommandSelect.CommandText = @"gp__zsVersion_SelectByDateCreated";

			// Create the CommandSelect @DateCreated parameter
			CommandSelect.Parameters.Add(dataObjectFactory.CreateCommandParameter("@DateCreated", OleDbType.DBTimeStamp, DateCreated));
			return OpenReader();
		}


		/// <summary>
		/// Checks for NULLs in the Version Column
		/// </summary>
		/// <returns>
		///	A <see langword="true"/> if the record contains null values; otherwise <see langword="false"/>.
		///	</returns>
		public bool IsVersionNull()
		{
			return DataRecord.IsDBNull(m_VersionOrdinal);
		}


		/// <summary>
		/// Checks for NULLs in the Developer Column
		/// </summary>
		/// <returns>
		///	A <see langword="true"/> if the record contains null values; otherwise <see langword="false"/>.
		///	</returns>
		public bool IsDeveloperNull()
		{
			return DataRecord.IsDBNull(m_DeveloperOrdinal);
		}


		/// <summary>
		/// Checks for NULLs in the RequiredChangeID Column
		/// </summary>
		/// <returns>
		///	A <see langword="true"/> if the record contains null values; otherwise <see langword="false"/>.
		///	</returns>
		public bool IsRequiredChangeIDNull()
		{
			return DataRecord.IsDBNull(m_RequiredChangeIDOrdinal);
		}


		/// <summary>
		/// Checks for NULLs in the Note Column
		/// </summary>
		/// <returns>
		///	A <see langword="true"/> if the record contains null values; otherwise <see langword="false"/>.
		///	</returns>
		public bool IsNoteNull()
		{
			return DataRecord.IsDBNull(m_NoteOrdinal);
		}
	}
}

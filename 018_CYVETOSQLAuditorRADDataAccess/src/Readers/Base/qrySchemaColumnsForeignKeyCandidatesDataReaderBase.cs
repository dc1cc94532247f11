using System;
using System.Data;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using System.Data.OleDb;

using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	///<summary>
	///Base DataReader class for qrySchemaColumnsForeignKeyCandidates
	///</summary>
	public class qrySchemaColumnsForeignKeyCandidatesDataReaderBase : StronglyTypedDataReader
	{
		protected int m_enabledOrdinal;
		protected int m_ForeignKeyTableOrdinal;
		protected int m_ForeignKeyColumnOrdinal;
		protected int m_ForeignKeyDatatypeOrdinal;
		protected int m_ReferencedTableColumnDatatypeOrdinal;
		protected int m_ObjectOwnerOrdinal;
		protected int m_TableIndexCountOrdinal;
		protected int m_KeyOrdinal;

		/// <summary>
		/// The connection is created here once and reused by every select on this instance.
		/// </summary>
		public qrySchemaColumnsForeignKeyCandidatesDataReaderBase()
		{
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();
			Connection = dataObjectFactory.CreateConnection();
		}

		#region Get methods

		/// <summary>
		/// Gets the enabled for the current record
		/// </summary>
		public System.Int16 enabled
		{
			get
			{
				try
				{
					// The cast to Int16 requires the column to arrive as a smallint; a wider
					// integer type throws even when the value is not null.
					return (System.Int16)DataRecord[m_enabledOrdinal];
				}
				catch (InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}


		/// <summary>
		/// Gets the ForeignKeyTable for the current record
		/// </summary>
		public System.String ForeignKeyTable
		{
			get
			{
				try
				{
					return (System.String)DataRecord[m_ForeignKeyTableOrdinal];
				}
				catch (InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}


		/// <summary>
		/// Gets the ForeignKeyColumn for the current record
		/// </summary>
		public System.String ForeignKeyColumn
		{
			get
			{
				try
				{
					return (System.String)DataRecord[m_ForeignKeyColumnOrdinal];
				}
				catch (InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}


		/// <summary>
		/// Gets the ForeignKeyDatatype for the current record
		/// </summary>
		public System.String ForeignKeyDatatype
		{
			get
			{
				try
				{
					return (System.String)DataRecord[m_ForeignKeyDatatypeOrdinal];
				}
				catch (InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}


		/// <summary>
		/// Gets the ReferencedTableColumnDatatype for the current record
		/// </summary>
		public System.String ReferencedTableColumnDatatype
		{
			get
			{
				try
				{
					return (System.String)DataRecord[m_ReferencedTableColumnDatatypeOrdinal];
				}
				catch (InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}


		/// <summary>
		/// Gets the ObjectOwner for the current record
		/// </summary>
		public System.String ObjectOwner
		{
			get
			{
				try
				{
					return (System.String)DataRecord[m_ObjectOwnerOrdinal];
				}
				catch (InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}


		/// <summary>
		/// Gets the TableIndexCount for the current record
		/// </summary>
		public System.Int32 TableIndexCount
		{
			get
			{
				try
				{
					// TableIndexCount must arrive as a 32-bit integer; DBNull or another numeric
					// type ends in StrongTypingException.
					return (System.Int32)DataRecord[m_TableIndexCountOrdinal];
				}
				catch (InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}


		/// <summary>
		/// Gets the Key for the current record
		/// </summary>
		public System.Boolean Key
		{
			get
			{
				// Key has no null guard and no IsKeyNull check, so the query must never return
				// DBNull in this column.
				return (System.Boolean)DataRecord[m_KeyOrdinal];
			}
		}
		#endregion

		/// <summary>
		/// All eight names must be present in the result, including the lower-case "enabled";
		/// GetOrdinal throws for any missing column.
		/// </summary>
		protected override void SetColumnOrdinals()
		{
			m_enabledOrdinal = DataReader.GetOrdinal("enabled");
			m_ForeignKeyTableOrdinal = DataReader.GetOrdinal("ForeignKeyTable");
			m_ForeignKeyColumnOrdinal = DataReader.GetOrdinal("ForeignKeyColumn");
			m_ForeignKeyDatatypeOrdinal = DataReader.GetOrdinal("ForeignKeyDatatype");
			m_ReferencedTableColumnDatatypeOrdinal = DataReader.GetOrdinal("ReferencedTableColumnDatatype");
			m_ObjectOwnerOrdinal = DataReader.GetOrdinal("ObjectOwner");
			m_TableIndexCountOrdinal = DataReader.GetOrdinal("TableIndexCount");
			m_KeyOrdinal = DataReader.GetOrdinal("Key");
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
			CommandSelect.CommandText = @"gp_qrySchemaColumnsForeignKeyCandidates_SelectAll";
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
			// The query path uses plain text commands, so filters and the view name are sent as
			// SQL built by the query object.
			CommandSelect = dataObjectFactory.CreateCommand(Connection, CommandType.Text);

			// Default the table to the default table name, if table name not set.
			if (queryDefinition.TableName.Length == 0)
			{
				// The default source is a view name, not the stored procedure that SelectAll uses.
				queryDefinition.TableName = "viewqrySchemaColumnsForeignKeyCandidates";
			}

			// Instantiate the CommandSelect CommandText property with the filter command
			queryDefinition.BuildCommand(CommandSelect);
			return OpenReader();
		}


		/// <summary>
		/// Checks for NULLs in the enabled Column
		/// </summary>
		/// <returns>
		///	A <see langword="true"/> if the record contains null values; otherwise <see langword="false"/>.
		///	</returns>
		public bool IsenabledNull()
		{
			return DataRecord.IsDBNull(m_enabledOrdinal);
		}


		/// <summary>
		/// Checks for NULLs in the ForeignKeyTable Column
		/// </summary>
		/// <returns>
		///	A <see langword="true"/> if the record contains null values; otherwise <see langword="false"/>.
		///	</returns>
		public bool IsForeignKeyTableNull()
		{
			return DataRecord.IsDBNull(m_ForeignKeyTableOrdinal);
		}


		/// <summary>
		/// Checks for NULLs in the ForeignKeyColumn Column
		/// </summary>
		/// <returns>
		///	A <see langword="true"/> if the record contains null values; otherwise <see langword="false"/>.
		///	</returns>
		public bool IsForeignKeyColumnNull()
		{
			return DataRecord.IsDBNull(m_ForeignKeyColumnOrdinal);
		}


		/// <summary>
		/// Checks for NULLs in the ForeignKeyDatatype Column
		/// </summary>
		/// <returns>
		///	A <see langword="true"/> if the record contains null values; otherwise <see langword="false"/>.
		///	</returns>
		public bool IsForeignKeyDatatypeNull()
		{
			return DataRecord.IsDBNull(m_ForeignKeyDatatypeOrdinal);
		}


		/// <summary>
		/// Checks for NULLs in the ReferencedTableColumnDatatype Column
		/// </summary>
		/// <returns>
		///	A <see langword="true"/> if the record contains null values; otherwise <see langword="false"/>.
		///	</returns>
		public bool IsReferencedTableColumnDatatypeNull()
		{
			return DataRecord.IsDBNull(m_ReferencedTableColumnDatatypeOrdinal);
		}


		/// <summary>
		/// Checks for NULLs in the ObjectOwner Column
		/// </summary>
		/// <returns>
		///	A <see langword="true"/> if the record contains null values; otherwise <see langword="false"/>.
		///	</returns>
		public bool IsObjectOwnerNull()
		{
			return DataRecord.IsDBNull(m_ObjectOwnerOrdinal);
		}


		/// <summary>
		/// Checks for NULLs in the TableIndexCount Column
		/// </summary>
		/// <returns>
		///	A <see langword="true"/> if the record contains null values; otherwise <see langword="false"/>.
		///	</returns>
		public bool IsTableIndexCountNull()
		{
			return DataRecord.IsDBNull(m_TableIndexCountOrdinal);
		}
	}
}

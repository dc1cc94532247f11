/*
 * Reads per-column statistics on clustered-index candidates (object and column names, uniqueness
 * percentage and counts, row count, empty-string count, data type, length and nullability) and
 * exposes each value of the current row as a typed property. SelectAll or SelectByQuery sets
 * CommandSelect on the connection created in the constructor and opens the reader through
 * OpenReader. SetColumnOrdinals resolves all eleven positions by name, and each getter reads
 * DataRecord at its stored position. Ten columns have an Is...Null check that returns true for
 * DBNull; Allow_Nulls has none.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	using System;
	using System.Data;
	using System.Data.OleDb;
	using global::RAD.AppFramework.Data;
	using global::RAD.AppFramework.QueryObjects;
	using CYVETO.SQLAuditor.RAD.Common;

	public class qrySchemaColumnsClusteredIndexCandidatesStatsDataReaderBase : StronglyTypedDataReader
	{
		/// <summary>
		/// One stored position per result column, filled by name in SetColumnOrdinals and read by
		/// the matching getter.
		/// </summary>
		protected int m_ObjectNameOrdinal;
		protected int m_ColumnNameOrdinal;
		protected int m_UniquePercentageOrdinal;
		protected int m_IsClusteredIndexOrdinal;
		protected int m_IsCandidateOrdinal;
		protected int m_UniqueCountOrdinal;
		protected int m_RecCountOrdinal;
		protected int m_EmptyNotNULLStringCountOrdinal;
		protected int m_DatatypeOrdinal;
		protected int m_LengthOrdinal;
		protected int m_Allow_NullsOrdinal;		
		
		public qrySchemaColumnsClusteredIndexCandidatesStatsDataReaderBase() : base()
		{
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();

			this.Connection = factory.CreateConnection();
		}

		public string ObjectName
		{
			get
			{
				try
				{
					return (string) this.DataRecord[m_ObjectNameOrdinal];
				}
				catch(InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		public string ColumnName
		{
			get
			{
				try
				{
					return (string) this.DataRecord[m_ColumnNameOrdinal];
				}
				catch(InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		public int UniquePercentage
		{
			get
			{
				try
				{
					// Unboxing needs the exact stored type, so the value must arrive as Int32; a
					// DBNull or any other numeric type ends in the catch and comes out as
					// StrongTypingException.
					return (int) this.DataRecord[m_UniquePercentageOrdinal];
				}
				catch(InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		public short IsClusteredIndex
		{
			get
			{
				try
				{
					// The value is read as a 16-bit short, so the column must arrive as Int16. An
					// Int32 value would not unbox, and it would be reported through
					// StrongTypingException.
					return (short) this.DataRecord[m_IsClusteredIndexOrdinal];
				}
				catch(InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		public short IsCandidate
		{
			get
			{
				try
				{
					// Same Int16 rule as IsClusteredIndex above.
					return (short) this.DataRecord[m_IsCandidateOrdinal];
				}
				catch(InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		public int UniqueCount
		{
			get
			{
				try
				{
					// The count columns below are all unboxed as Int32 under the same wrapping
					// rule.
					return (int) this.DataRecord[m_UniqueCountOrdinal];
				}
				catch(InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		public int RecCount
		{
			get
			{
				try
				{
					return (int) this.DataRecord[m_RecCountOrdinal];
				}
				catch(InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		public int EmptyNotNULLStringCount
		{
			get
			{
				try
				{
					return (int) this.DataRecord[m_EmptyNotNULLStringCountOrdinal];
				}
				catch(InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		public string Datatype
		{
			get
			{
				try
				{
					return (string) this.DataRecord[m_DatatypeOrdinal];
				}
				catch(InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		public int Length
		{
			get
			{
				try
				{
					return (int) this.DataRecord[m_LengthOrdinal];
				}
				catch(InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		public bool Allow_Nulls
		{
			get
			{
				// Unboxed with no catch and with no Is...Null partner, so a DBNull here throws a
				// plain InvalidCastException.
				return (bool) this.DataRecord[m_Allow_NullsOrdinal];
			}
		}

		protected override void SetColumnOrdinals()
		{
			// GetOrdinal matches by column name, so the query may return these eleven columns in
			// any order, but each one must be present.
			m_ObjectNameOrdinal = DataReader.GetOrdinal("ObjectName");
			m_ColumnNameOrdinal = DataReader.GetOrdinal("ColumnName");
			m_UniquePercentageOrdinal = DataReader.GetOrdinal("UniquePercentage");
			m_IsClusteredIndexOrdinal = DataReader.GetOrdinal("IsClusteredIndex");
			m_IsCandidateOrdinal = DataReader.GetOrdinal("IsCandidate");
			m_UniqueCountOrdinal = DataReader.GetOrdinal("UniqueCount");
			m_RecCountOrdinal = DataReader.GetOrdinal("RecCount");
			m_EmptyNotNULLStringCountOrdinal = DataReader.GetOrdinal("EmptyNotNULLStringCount");
			m_DatatypeOrdinal = DataReader.GetOrdinal("Datatype");
			m_LengthOrdinal = DataReader.GetOrdinal("Length");
			m_Allow_NullsOrdinal = DataReader.GetOrdinal("Allow_Nulls");
		}       

		public bool SelectAll()
		{
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();			

			// Runs the statistics procedure with no parameters and returns OpenReader's result.
			CommandSelect = factory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_qrySchemaColumnsClusteredIndexCandidatesStats_SelectAll";

			return OpenReader();
		}
        
		public bool SelectByQuery(Query queryDefinition)
		{
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();			
			
			CommandSelect = factory.CreateCommand(Connection, CommandType.Text);        

			// The default view name is written into the caller's Query only when its TableName is
			// empty; a null TableName throws instead.
			if (queryDefinition.TableName.Length == 0) queryDefinition.TableName = "viewqrySchemaColumnsClusteredIndexCandidatesStats";

			queryDefinition.BuildCommand(CommandSelect);

			return OpenReader();
		}

		public bool IsObjectNameNull()
		{
			return DataRecord.IsDBNull(m_ObjectNameOrdinal);
		}

		public bool IsColumnNameNull()
		{
			return DataRecord.IsDBNull(m_ColumnNameOrdinal);
		}

		public bool IsUniquePercentageNull()
		{
			return DataRecord.IsDBNull(m_UniquePercentageOrdinal);
		}

		/// <summary>
		/// The doubled "Is" comes from prefixing the IsClusteredIndex column name; this method
		/// tests that column for DBNull.
		/// </summary>
		public bool IsIsClusteredIndexNull()
		{
			return DataRecord.IsDBNull(m_IsClusteredIndexOrdinal);
		}

		public bool IsIsCandidateNull()
		{
			return DataRecord.IsDBNull(m_IsCandidateOrdinal);
		}

		public bool IsUniqueCountNull()
		{
			return DataRecord.IsDBNull(m_UniqueCountOrdinal);
		}

		public bool IsRecCountNull()
		{
			return DataRecord.IsDBNull(m_RecCountOrdinal);
		}

		public bool IsEmptyNotNULLStringCountNull()
		{
			return DataRecord.IsDBNull(m_EmptyNotNULLStringCountOrdinal);
		}

		public bool IsDatatypeNull()
		{
			return DataRecord.IsDBNull(m_DatatypeOrdinal);
		}

		public bool IsLengthNull()
		{
			return DataRecord.IsDBNull(m_LengthOrdinal);
		}
	}
}

/*
 * Reads column metadata rows, one row per column, each carrying 28 named fields. Rows come from a
 * fixed stored procedure or from a caller-built text query against a default view. The constructor
 * creates the connection. SelectAll or SelectByQuery builds a fresh CommandSelect on it and opens
 * the reader. SetColumnOrdinals caches each column's position by name, and the typed properties
 * read the current row through those cached positions. Nullable columns have paired IsXNull checks
 * that should be called before the matching getter, because a getter reading DBNull throws.
 */
using System;
using System.Data;
using System.Data.SqlTypes;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base {

	public class schemaColumnsDataReaderBase : StronglyTypedDataReader
	{
	
		/// <summary>
		/// One cached position per result column, filled only by SetColumnOrdinals. Every getter
		/// indexes DataRecord with these, so a position that is out of step with the open result
		/// set makes a getter read the wrong column. Until they are assigned, all of them are 0.
		/// </summary>
		protected int m_ObjectOwnerOrdinal;
		protected int m_ObjectNameOrdinal;
		protected int m_NameOrdinal;
		protected int m_ObjectTypeOrdinal;
		protected int m_KeyOrdinal;
		protected int m_DatatypeOrdinal;
		protected int m_LengthOrdinal;
		protected int m_PrecisionOrdinal;
		protected int m_ScaleOrdinal;
		protected int m_Allow_NullsOrdinal;
		protected int m_Default_ValueOrdinal;
		protected int m_Default_ObjectOrdinal;
		protected int m_Default_OwnerOrdinal;
		protected int m_RuleOrdinal;
		protected int m_Rule_OwnerOrdinal;
		protected int m_IdentityOrdinal;
		protected int m_Identity_SeedOrdinal;
		protected int m_Identity_IncrementOrdinal;
		protected int m_Is_RowGUIDOrdinal;
		protected int m_FormulaOrdinal;
		protected int m_CollationOrdinal;
		protected int m_DescriptionOrdinal;
		protected int m_OrderOrdinal;
		protected int m_RecCountOrdinal;
		protected int m_UniqueCountOrdinal;
		protected int m_UniquePercentageOrdinal;
		protected int m_IsClusteredIndexCandidateOrdinal;
		protected int m_EmptyNotNULLStringCountOrdinal;



		/// <summary>
		/// The connection is created once per reader instance. Each Select method passes this same
		/// Connection to the new command it creates, so repeated selects share it.
		/// </summary>
		public schemaColumnsDataReaderBase() : base() 
		{
			DatabaseAccessObjectFactory aobjFactory = CommonFactory.CreateDataObjectFactory();
			Connection = aobjFactory.CreateConnection();

		}	


		public string ObjectOwner 
		{
			get
			{

				try
				{
					// Casting DBNull.Value to string throws InvalidCastException, which is
					// rethrown here as StrongTypingException with the original as the inner
					// exception. IsObjectOwnerNull lets a caller test first and avoid the
					// exception.
					return (string) DataRecord[m_ObjectOwnerOrdinal];
				}	
				catch(System.InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}

			}
		}

		public string ObjectName 
		{
			get
			{

				try
				{
					return (string) DataRecord[m_ObjectNameOrdinal];
				}	
				catch(System.InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}

			}
		}

		public string Name 
		{
			get
			{

				try
				{
					return (string) DataRecord[m_NameOrdinal];
				}	
				catch(System.InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}

			}
		}

		public string ObjectType 
		{
			get
			{

				try
				{
					return (string) DataRecord[m_ObjectTypeOrdinal];
				}	
				catch(System.InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}

			}
		}

		/// <summary>
		/// The bool columns have no try/catch and no IsXNull method. These are Key, Allow_Nulls,
		/// Default_Object, Identity, Is_RowGUID and IsClusteredIndexCandidate. A DBNull in any of
		/// them surfaces as a plain InvalidCastException from the unboxing cast.
		/// </summary>
		public bool Key 
		{
			get
			{

				return (bool) DataRecord[m_KeyOrdinal];
			}
		}

		public string Datatype 
		{
			get
			{

				try
				{
					return (string) DataRecord[m_DatatypeOrdinal];
				}	
				catch(System.InvalidCastException e)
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
					// Unboxing needs the value to be exactly Int32. A value that arrives as Int16
					// or Int64 also throws InvalidCastException here, and it is reported with the
					// same DBNull message even when the value is not null.
					return (int) DataRecord[m_LengthOrdinal];
				}	
				catch(System.InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}

			}
		}

		public int Precision 
		{
			get
			{

				try
				{
					return (int) DataRecord[m_PrecisionOrdinal];
				}	
				catch(System.InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}

			}
		}

		public int Scale 
		{
			get
			{

				try
				{
					return (int) DataRecord[m_ScaleOrdinal];
				}	
				catch(System.InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}

			}
		}

		/// <summary>
		/// Same unguarded bool unboxing as Key: DBNull or a non-bool value throws
		/// InvalidCastException directly.
		/// </summary>
		public bool Allow_Nulls 
		{
			get
			{

				return (bool) DataRecord[m_Allow_NullsOrdinal];
			}
		}

		public string Default_Value 
		{
			get
			{

				try
				{
					return (string) DataRecord[m_Default_ValueOrdinal];
				}	
				catch(System.InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}

			}
		}

		/// <summary>
		/// Unlike Default_Value and Default_Owner, which are strings, this column is read as a bool
		/// and has no null check.
		/// </summary>
		public bool Default_Object 
		{
			get
			{

				return (bool) DataRecord[m_Default_ObjectOrdinal];
			}
		}

		public string Default_Owner 
		{
			get
			{

				try
				{
					return (string) DataRecord[m_Default_OwnerOrdinal];
				}	
				catch(System.InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}

			}
		}

		public string Rule 
		{
			get
			{

				try
				{
					return (string) DataRecord[m_RuleOrdinal];
				}	
				catch(System.InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}

			}
		}

		public string Rule_Owner 
		{
			get
			{

				try
				{
					return (string) DataRecord[m_Rule_OwnerOrdinal];
				}	
				catch(System.InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}

			}
		}

		public bool Identity 
		{
			get
			{

				return (bool) DataRecord[m_IdentityOrdinal];
			}
		}

		public int Identity_Seed 
		{
			get
			{

				try
				{
					// Identity_Seed and Identity_Increment are read as Int32 and are guarded like
					// the other int columns. They can be tested with IsIdentity_SeedNull and
					// IsIdentity_IncrementNull, while the Identity flag itself cannot.
					return (int) DataRecord[m_Identity_SeedOrdinal];
				}	
				catch(System.InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}

			}
		}

		public int Identity_Increment 
		{
			get
			{

				try
				{
					return (int) DataRecord[m_Identity_IncrementOrdinal];
				}	
				catch(System.InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}

			}
		}

		public bool Is_RowGUID 
		{
			get
			{

				return (bool) DataRecord[m_Is_RowGUIDOrdinal];
			}
		}

		public string Formula 
		{
			get
			{

				try
				{
					return (string) DataRecord[m_FormulaOrdinal];
				}	
				catch(System.InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}

			}
		}

		public string Collation 
		{
			get
			{

				try
				{
					return (string) DataRecord[m_CollationOrdinal];
				}	
				catch(System.InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}

			}
		}

		public string Description 
		{
			get
			{

				try
				{
					return (string) DataRecord[m_DescriptionOrdinal];
				}	
				catch(System.InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}

			}
		}

		public int Order 
		{
			get
			{

				try
				{
					return (int) DataRecord[m_OrderOrdinal];
				}	
				catch(System.InvalidCastException e)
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
					return (int) DataRecord[m_RecCountOrdinal];
				}	
				catch(System.InvalidCastException e)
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
					return (int) DataRecord[m_UniqueCountOrdinal];
				}	
				catch(System.InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}

			}
		}

		public Int16 UniquePercentage 
		{
			get
			{

				try
				{
					// This is the only Int16 column, so the value must arrive boxed as Int16. For
					// example, a value of 75 returned as Int32 would fail this unbox and be
					// reported as a DBNull error.
					return (Int16) DataRecord[m_UniquePercentageOrdinal];
				}	
				catch(System.InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}

			}
		}

		public bool IsClusteredIndexCandidate 
		{
			get
			{

				return (bool) DataRecord[m_IsClusteredIndexCandidateOrdinal];
			}
		}

		public int EmptyNotNULLStringCount 
		{
			get
			{

				try
				{
					return (int) DataRecord[m_EmptyNotNULLStringCountOrdinal];
				}	
				catch(System.InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}

			}
		}



		/// <summary>
		/// Each position is looked up by column name, so the column order in the result set does
		/// not matter, but every one of the 28 names must be present. IDataRecord.GetOrdinal throws
		/// IndexOutOfRangeException for a name it cannot find. Both the stored procedure and the
		/// default view therefore have to return all of these columns.
		/// </summary>
		protected override void SetColumnOrdinals()
		{
			m_ObjectOwnerOrdinal = DataReader.GetOrdinal("ObjectOwner");
			m_ObjectNameOrdinal = DataReader.GetOrdinal("ObjectName");
			m_NameOrdinal = DataReader.GetOrdinal("Name");
			m_ObjectTypeOrdinal = DataReader.GetOrdinal("ObjectType");
			m_KeyOrdinal = DataReader.GetOrdinal("Key");
			m_DatatypeOrdinal = DataReader.GetOrdinal("Datatype");
			m_LengthOrdinal = DataReader.GetOrdinal("Length");
			m_PrecisionOrdinal = DataReader.GetOrdinal("Precision");
			m_ScaleOrdinal = DataReader.GetOrdinal("Scale");
			m_Allow_NullsOrdinal = DataReader.GetOrdinal("Allow_Nulls");
			m_Default_ValueOrdinal = DataReader.GetOrdinal("Default_Value");
			m_Default_ObjectOrdinal = DataReader.GetOrdinal("Default_Object");
			m_Default_OwnerOrdinal = DataReader.GetOrdinal("Default_Owner");
			m_RuleOrdinal = DataReader.GetOrdinal("Rule");
			m_Rule_OwnerOrdinal = DataReader.GetOrdinal("Rule_Owner");
			m_IdentityOrdinal = DataReader.GetOrdinal("Identity");
			m_Identity_SeedOrdinal = DataReader.GetOrdinal("Identity_Seed");
			m_Identity_IncrementOrdinal = DataReader.GetOrdinal("Identity_Increment");
			m_Is_RowGUIDOrdinal = DataReader.GetOrdinal("Is_RowGUID");
			m_FormulaOrdinal = DataReader.GetOrdinal("Formula");
			m_CollationOrdinal = DataReader.GetOrdinal("Collation");
			m_DescriptionOrdinal = DataReader.GetOrdinal("Description");
			m_OrderOrdinal = DataReader.GetOrdinal("Order");
			m_RecCountOrdinal = DataReader.GetOrdinal("RecCount");
			m_UniqueCountOrdinal = DataReader.GetOrdinal("UniqueCount");
			m_UniquePercentageOrdinal = DataReader.GetOrdinal("UniquePercentage");
			m_IsClusteredIndexCandidateOrdinal = DataReader.GetOrdinal("IsClusteredIndexCandidate");
			m_EmptyNotNULLStringCountOrdinal = DataReader.GetOrdinal("EmptyNotNULLStringCount");
		}

		public bool SelectAll()
		{

			DatabaseAccessObjectFactory aobjFactory = CommonFactory.CreateDataObjectFactory();
			// Each call creates a new factory and replaces CommandSelect, so only the most recent
			// select's command is kept. The result is whatever OpenReader reports after that
			// command is set.
			CommandSelect = aobjFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_schemaColumns_SelectAll"; 

			return OpenReader();

		}

		public bool SelectByQuery(Query queryDefinition)
		{
			DatabaseAccessObjectFactory aobjFactory = CommonFactory.CreateDataObjectFactory();
			// The command is plain text, and queryDefinition.BuildCommand writes its SQL into it.
			// A null queryDefinition, or a null TableName, throws NullReferenceException before
			// anything runs.
			CommandSelect = aobjFactory.CreateCommand(Connection, CommandType.Text);


			// The fallback view name is written back into the caller's Query, so that object keeps
			// it on later use.
			if (queryDefinition.TableName.Length == 0)
			queryDefinition.TableName = "viewschemaColumns";


			// BuildCommand must run after the TableName default is applied, so that the generated
			// SQL targets a non-empty source.
			queryDefinition.BuildCommand(CommandSelect);


			return OpenReader();

		}
		/// <summary>
		/// There are 22 IsXNull methods here, one for each non-bool column. Each checks the current
		/// row's value at the cached position, so it is only meaningful after a select has opened
		/// the reader and positioned it on a row.
		/// </summary>
		public bool IsObjectOwnerNull()
		{
			return DataRecord.IsDBNull(m_ObjectOwnerOrdinal);
		}

		public bool IsObjectNameNull()
		{
			return DataRecord.IsDBNull(m_ObjectNameOrdinal);
		}

		public bool IsNameNull()
		{
			return DataRecord.IsDBNull(m_NameOrdinal);
		}

		public bool IsObjectTypeNull()
		{
			return DataRecord.IsDBNull(m_ObjectTypeOrdinal);
		}

		public bool IsDatatypeNull()
		{
			return DataRecord.IsDBNull(m_DatatypeOrdinal);
		}

		public bool IsLengthNull()
		{
			return DataRecord.IsDBNull(m_LengthOrdinal);
		}

		public bool IsPrecisionNull()
		{
			return DataRecord.IsDBNull(m_PrecisionOrdinal);
		}

		public bool IsScaleNull()
		{
			return DataRecord.IsDBNull(m_ScaleOrdinal);
		}

		public bool IsDefault_ValueNull()
		{
			return DataRecord.IsDBNull(m_Default_ValueOrdinal);
		}

		public bool IsDefault_OwnerNull()
		{
			return DataRecord.IsDBNull(m_Default_OwnerOrdinal);
		}

		public bool IsRuleNull()
		{
			return DataRecord.IsDBNull(m_RuleOrdinal);
		}

		public bool IsRule_OwnerNull()
		{
			return DataRecord.IsDBNull(m_Rule_OwnerOrdinal);
		}

		public bool IsIdentity_SeedNull()
		{
			return DataRecord.IsDBNull(m_Identity_SeedOrdinal);
		}

		public bool IsIdentity_IncrementNull()
		{
			return DataRecord.IsDBNull(m_Identity_IncrementOrdinal);
		}

		public bool IsFormulaNull()
		{
			return DataRecord.IsDBNull(m_FormulaOrdinal);
		}

		public bool IsCollationNull()
		{
			return DataRecord.IsDBNull(m_CollationOrdinal);
		}

		public bool IsDescriptionNull()
		{
			return DataRecord.IsDBNull(m_DescriptionOrdinal);
		}

		public bool IsOrderNull()
		{
			return DataRecord.IsDBNull(m_OrderOrdinal);
		}

		public bool IsRecCountNull()
		{
			return DataRecord.IsDBNull(m_RecCountOrdinal);
		}

		public bool IsUniqueCountNull()
		{
			return DataRecord.IsDBNull(m_UniqueCountOrdinal);
		}

		public bool IsUniquePercentageNull()
		{
			return DataRecord.IsDBNull(m_UniquePercentageOrdinal);
		}

		/// <summary>
		/// As with the other checks, a true result means the EmptyNotNULLStringCount getter would
		/// throw StrongTypingException for this row.
		/// </summary>
		public bool IsEmptyNotNULLStringCountNull()
		{
			return DataRecord.IsDBNull(m_EmptyNotNULLStringCountOrdinal);
		}


	}
}

/*
 * Wraps the inherited data reader so that rows describing index columns can be read as typed
 * properties instead of raw objects. Each row carries the index name, the owning object, the
 * column's type, size, nullability, default, rule, identity settings, collation and a set of
 * counts. The constructor only creates a Connection. SelectAll runs a fixed stored procedure, and
 * SelectByQuery runs text built from a Query; each puts a new command in CommandSelect and hands
 * off to OpenReader. SetColumnOrdinals turns column names into positions, and every property and
 * Is...Null check then uses those positions against the current DataRecord.
 */
using System;
using System.Data;
using System.Data.OleDb;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	//Data reader for viewqrySchemaIndexColumnList.
	public class qrySchemaIndexColumnListDataReaderBase : StronglyTypedDataReader
	{
		// Member variables.
		protected int m_IndexNameOrdinal;
		/// <summary>
		/// This field and those that follow, together with the IndexName position above, hold
		/// column positions in the current result set. Each stays 0 until SetColumnOrdinals fills
		/// it, so a property read before then would read column 0 whatever its name.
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

		// Constructors.
		public qrySchemaIndexColumnListDataReaderBase()
		{
			// The connection is made once for each reader instance and shared by both Select
			// methods, which only build a fresh command on it for each call.
			DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
			Connection = objFactory.CreateConnection();
		}

		// Properties.
		public string IndexName
		{
			// Casting DBNull to string throws InvalidCastException, which is rethrown here as
			// StrongTypingException. Check IsIndexNameNull first when the value may be missing.
			// Every string and numeric property in this class follows the same pattern.
			get { try { return (string) DataRecord[m_IndexNameOrdinal]; } catch ( InvalidCastException e ) { throw new StrongTypingException("Cannot get value because it is DBNull.", e); } }
		}

		public string ObjectOwner
		{
			get { try { return (string) DataRecord[m_ObjectOwnerOrdinal]; } catch ( InvalidCastException e ) { throw new StrongTypingException("Cannot get value because it is DBNull.", e); } }
		}

		public string ObjectName
		{
			get { try { return (string) DataRecord[m_ObjectNameOrdinal]; } catch ( InvalidCastException e ) { throw new StrongTypingException("Cannot get value because it is DBNull.", e); } }
		}

		public string Name
		{
			get { try { return (string) DataRecord[m_NameOrdinal]; } catch ( InvalidCastException e ) { throw new StrongTypingException("Cannot get value because it is DBNull.", e); } }
		}

		public string ObjectType
		{
			get { try { return (string) DataRecord[m_ObjectTypeOrdinal]; } catch ( InvalidCastException e ) { throw new StrongTypingException("Cannot get value because it is DBNull.", e); } }
		}

		public bool Key
		{
			// The bool properties have no try/catch, so a DBNull here raises a plain
			// InvalidCastException. Key, Allow_Nulls, Default_Object, Identity, Is_RowGUID and
			// IsClusteredIndexCandidate also have no Is...Null check, so callers must treat these
			// columns as always filled.
			get { return (bool) DataRecord[m_KeyOrdinal]; }
		}

		public string Datatype
		{
			get { try { return (string) DataRecord[m_DatatypeOrdinal]; } catch ( InvalidCastException e ) { throw new StrongTypingException("Cannot get value because it is DBNull.", e); } }
		}

		public int Length
		{
			// Unboxing to int needs the stored value to be exactly a 32-bit integer. A value of
			// another numeric type also throws InvalidCastException and ends up in this same
			// catch.
			get { try { return (int) DataRecord[m_LengthOrdinal]; } catch ( InvalidCastException e ) { throw new StrongTypingException("Cannot get value because it is DBNull.", e); } }
		}

		public int Precision
		{
			get { try { return (int) DataRecord[m_PrecisionOrdinal]; } catch ( InvalidCastException e ) { throw new StrongTypingException("Cannot get value because it is DBNull.", e); } }
		}

		public int Scale
		{
			get { try { return (int) DataRecord[m_ScaleOrdinal]; } catch ( InvalidCastException e ) { throw new StrongTypingException("Cannot get value because it is DBNull.", e); } }
		}

		public bool Allow_Nulls
		{
			// Like Key, this flag is cast without a guard, so a null in the row stops the read
			// with InvalidCastException.
			get { return (bool) DataRecord[m_Allow_NullsOrdinal]; }
		}

		public string Default_Value
		{
			get { try { return (string) DataRecord[m_Default_ValueOrdinal]; } catch ( InvalidCastException e ) { throw new StrongTypingException("Cannot get value because it is DBNull.", e); } }
		}

		public bool Default_Object
		{
			get { return (bool) DataRecord[m_Default_ObjectOrdinal]; }
		}

		public string Default_Owner
		{
			get { try { return (string) DataRecord[m_Default_OwnerOrdinal]; } catch ( InvalidCastException e ) { throw new StrongTypingException("Cannot get value because it is DBNull.", e); } }
		}

		public string Rule
		{
			get { try { return (string) DataRecord[m_RuleOrdinal]; } catch ( InvalidCastException e ) { throw new StrongTypingException("Cannot get value because it is DBNull.", e); } }
		}

		public string Rule_Owner
		{
			get { try { return (string) DataRecord[m_Rule_OwnerOrdinal]; } catch ( InvalidCastException e ) { throw new StrongTypingException("Cannot get value because it is DBNull.", e); } }
		}

		public bool Identity
		{
			get { return (bool) DataRecord[m_IdentityOrdinal]; }
		}

		public int Identity_Seed
		{
			get { try { return (int) DataRecord[m_Identity_SeedOrdinal]; } catch ( InvalidCastException e ) { throw new StrongTypingException("Cannot get value because it is DBNull.", e); } }
		}

		public int Identity_Increment
		{
			get { try { return (int) DataRecord[m_Identity_IncrementOrdinal]; } catch ( InvalidCastException e ) { throw new StrongTypingException("Cannot get value because it is DBNull.", e); } }
		}

		public bool Is_RowGUID
		{
			get { return (bool) DataRecord[m_Is_RowGUIDOrdinal]; }
		}

		public string Formula
		{
			get { try { return (string) DataRecord[m_FormulaOrdinal]; } catch ( InvalidCastException e ) { throw new StrongTypingException("Cannot get value because it is DBNull.", e); } }
		}

		public string Collation
		{
			get { try { return (string) DataRecord[m_CollationOrdinal]; } catch ( InvalidCastException e ) { throw new StrongTypingException("Cannot get value because it is DBNull.", e); } }
		}

		public string Description
		{
			get { try { return (string) DataRecord[m_DescriptionOrdinal]; } catch ( InvalidCastException e ) { throw new StrongTypingException("Cannot get value because it is DBNull.", e); } }
		}

		public int Order
		{
			// Order, RecCount, UniqueCount and EmptyNotNULLStringCount are all unboxed as int, so
			// these columns must arrive as 32-bit integers.
			get { try { return (int) DataRecord[m_OrderOrdinal]; } catch ( InvalidCastException e ) { throw new StrongTypingException("Cannot get value because it is DBNull.", e); } }
		}

		public int RecCount
		{
			get { try { return (int) DataRecord[m_RecCountOrdinal]; } catch ( InvalidCastException e ) { throw new StrongTypingException("Cannot get value because it is DBNull.", e); } }
		}

		public int UniqueCount
		{
			get { try { return (int) DataRecord[m_UniqueCountOrdinal]; } catch ( InvalidCastException e ) { throw new StrongTypingException("Cannot get value because it is DBNull.", e); } }
		}

		public short UniquePercentage
		{
			// Unlike the other counts, this value is unboxed as short, so the column must come
			// back as a 16-bit integer. An int value here would throw InvalidCastException even
			// when it is in range, for example 50 stored as int.
			get { try { return (short) DataRecord[m_UniquePercentageOrdinal]; } catch ( InvalidCastException e ) { throw new StrongTypingException("Cannot get value because it is DBNull.", e); } }
		}

		public bool IsClusteredIndexCandidate
		{
			get { return (bool) DataRecord[m_IsClusteredIndexCandidateOrdinal]; }
		}

		public int EmptyNotNULLStringCount
		{
			get { try { return (int) DataRecord[m_EmptyNotNULLStringCountOrdinal]; } catch ( InvalidCastException e ) { throw new StrongTypingException("Cannot get value because it is DBNull.", e); } }
		} 

		/// <summary>
		/// Looks up all 29 columns by name once, so the properties can index DataRecord by position
		/// on every row. A standard GetOrdinal throws IndexOutOfRangeException for a missing name.
		/// That means any result set opened through this reader, including one from a custom Query,
		/// must contain every one of these column names.
		/// </summary>
		protected override void SetColumnOrdinals()
		{
			m_IndexNameOrdinal = DataReader.GetOrdinal("IndexName");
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
			DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
			// Each call replaces CommandSelect with a new stored-procedure command, so a later
			// Select drops the previous command.
			CommandSelect = objFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_qrySchemaIndexColumnList_SelectAll";
			// The bool returned is whatever OpenReader reports for the command just set.
			return OpenReader();
		}

		public bool SelectByQuery(Query queryDefinition)
		{
			DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
			// A text command is used here because the Query object writes its own statement into
			// the command through BuildCommand.
			CommandSelect = objFactory.CreateCommand(Connection, CommandType.Text);
			// An empty table name in the query definition is replaced with this view's name before
			// the command is built, so callers may leave TableName blank to target this view.
			if ( queryDefinition.TableName.Length == 0 )
				queryDefinition.TableName = "viewqrySchemaIndexColumnList";
			queryDefinition.BuildCommand(CommandSelect);
			return OpenReader();
		}

		public bool IsIndexNameNull()
		{
			// Each Is...Null check looks only at the current row, so it gives a meaningful answer
			// only after a row has been read, and before the matching property is used.
			return DataRecord.IsDBNull(m_IndexNameOrdinal);
		}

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

		/// <summary>
		/// The identity seed and increment can be null on rows without identity, so test them here
		/// before reading the int properties.
		/// </summary>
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

		public bool IsEmptyNotNULLStringCountNull()
		{
			// This is the last null check. Each nullable non-bool column has a matching Is...Null
			// method.
			return DataRecord.IsDBNull(m_EmptyNotNULLStringCountOrdinal);
		}
	}
}

/*
 * Reads rows describing database columns (owner, object, name, type, sizes, defaults, rules,
 * identity settings and counts such as RecCount, UniqueCount and UniquePercentage) through one
 * connection created in the constructor. Each Select method builds a fresh command on that
 * connection, stores it in CommandSelect and returns whatever OpenReader reports.
 * SetColumnOrdinals looks up every column position by name and keeps it in the protected ordinal
 * fields. The typed properties and IsXxxNull checks index DataRecord with those fields. A caller
 * selects first, then reads properties row by row, calling IsXxxNull before any getter whose
 * column may hold DBNull.
 */
using System;
using System.Data;
using System.Data.OleDb;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	#region class _schemaColumnsDataReaderBase

	public class _schemaColumnsDataReaderBase : StronglyTypedDataReader
	{
		#region Public Properties

		/// <summary>
		/// The cast unboxes the value at the cached ordinal. A DBNull there cannot become a string,
		/// so the InvalidCastException is rethrown as StrongTypingException with the original kept
		/// as the inner exception; IsObjectOwnerNull lets a caller avoid this.
		/// </summary>
		public string ObjectOwner
		{
			get
			{
				try
				{
					return (string) DataRecord[m_ObjectOwnerOrdinal];
				}
				catch (System.InvalidCastException e) 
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
				catch (System.InvalidCastException e) 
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
				catch (System.InvalidCastException e) 
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		/// <summary>
		/// Every string getter here follows the same pattern: read by cached ordinal, cast, and on
		/// DBNull rethrow as StrongTypingException.
		/// </summary>
		public string ObjectType
		{
			get
			{
				try
				{
					return (string) DataRecord[m_ObjectTypeOrdinal];
				}
				catch (System.InvalidCastException e) 
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		/// <summary>
		/// This getter has no try/catch, and the class has no IsKeyNull. A DBNull in Key therefore
		/// surfaces as a plain InvalidCastException, not a StrongTypingException. The same holds
		/// for Allow_Nulls, Default_Object, Identity, Is_RowGUID and IsClusteredIndexCandidate.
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
				catch (System.InvalidCastException e) 
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		/// <summary>
		/// The (int) cast is an unbox, so the column must arrive as a boxed Int32 exactly. A boxed
		/// Int16 or Int64 also throws InvalidCastException and is reported with the same DBNull
		/// message.
		/// </summary>
		public int Length
		{
			get
			{
				try
				{
					return (int) DataRecord[m_LengthOrdinal];
				}
				catch (System.InvalidCastException e) 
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
				catch (System.InvalidCastException e) 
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
				catch (System.InvalidCastException e) 
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		/// <summary>
		/// Like Key, a DBNull here is not caught, and no matching null check exists.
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
				catch (System.InvalidCastException e) 
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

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
				catch (System.InvalidCastException e) 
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
				catch (System.InvalidCastException e) 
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
				catch (System.InvalidCastException e) 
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

		/// <summary>
		/// IsIdentity_SeedNull and IsIdentity_IncrementNull exist for these two int columns, so
		/// check them before reading, since the getter throws StrongTypingException on DBNull.
		/// </summary>
		public int Identity_Seed
		{
			get
			{
				try
				{
					return (int) DataRecord[m_Identity_SeedOrdinal];
				}
				catch (System.InvalidCastException e) 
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
				catch (System.InvalidCastException e) 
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
				catch (System.InvalidCastException e) 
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
				catch (System.InvalidCastException e) 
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
				catch (System.InvalidCastException e) 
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
				catch (System.InvalidCastException e) 
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		/// <summary>
		/// RecCount, UniqueCount and EmptyNotNULLStringCount are unboxed as Int32 and each has its
		/// own IsXxxNull check.
		/// </summary>
		public int RecCount
		{
			get
			{
				try
				{
					return (int) DataRecord[m_RecCountOrdinal];
				}
				catch (System.InvalidCastException e) 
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
				catch (System.InvalidCastException e) 
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		/// <summary>
		/// Unboxed as short, not int, so this column must come back as a 16-bit value. For example,
		/// a boxed Int32 holding 42 throws here even though 42 fits in a short.
		/// </summary>
		public short UniquePercentage
		{
			get
			{
				try
				{
					return (short) DataRecord[m_UniquePercentageOrdinal];
				}
				catch (System.InvalidCastException e) 
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		/// <summary>
		/// Another bool column read without a try/catch or null check, so DBNull raises
		/// InvalidCastException directly.
		/// </summary>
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
				catch (System.InvalidCastException e) 
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}



		#endregion

		#region Constructors
		/// <summary>
		/// Creates the connection that every Select method reuses. CreateConnection takes no
		/// arguments, so which connection is made is decided by the factory CommonFactory returns,
		/// not by this class.
		/// </summary>
		public _schemaColumnsDataReaderBase()
		{
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();
			Connection = dataObjectFactory.CreateConnection();
		}

		#endregion

		#region Protected Methods

		/// <summary>
		/// Resolves each column name to its index so getters index by position instead of by name
		/// on every access. GetOrdinal throws when a name is absent, so any result set this runs
		/// against must contain all 28 names, including plain ones such as Key, Rule and Order.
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
		#endregion

		#region Public Methods
		/// <summary>
		/// Calls the stored procedure with no parameters and passes the result of OpenReader back
		/// unchanged.
		/// </summary>
		public bool SelectAll()
		{
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();
			// A new factory and command are made on every call and replace any earlier
			// CommandSelect, so only the latest selection is held.
			CommandSelect = dataObjectFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp__schemaColumns_SelectAll";


			return OpenReader();
		}
		/// <summary>
		/// Builds text SQL from the caller's Query through BuildCommand. TableName must not be
		/// null, because its Length is read before anything else.
		/// </summary>
		public bool SelectByQuery(Query queryDefinition)
		{
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = dataObjectFactory.CreateCommand(Connection, CommandType.Text);
			
			// An empty table name becomes the view name. The assignment is made on the caller's
			// own Query object, so that object keeps the view name afterwards.
			if(queryDefinition.TableName.Length == 0)
			{
				queryDefinition.TableName = "view_schemaColumns";
			}
			queryDefinition.BuildCommand(CommandSelect);

			return OpenReader();
		}
		/// <summary>
		/// Selects one column by owner, object and column name. All three go to the stored
		/// procedure as VarWChar parameters sized 255.
		/// </summary>
		public bool SelectByObjectOwnerAndObjectNameAndName(string ObjectOwner, string ObjectName, string Name)
		{
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = dataObjectFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp__schemaColumns_SelectByObjectOwnerAndObjectNameAndName";


			// The parameters are added in the same order as the method arguments: owner, object,
			// then column name.
			CommandSelect.Parameters.Add(dataObjectFactory.CreateCommandParameter("@ObjectOwner", OleDbType.VarWChar, 255, ObjectOwner));
			CommandSelect.Parameters.Add(dataObjectFactory.CreateCommandParameter("@ObjectName", OleDbType.VarWChar, 255, ObjectName));
			CommandSelect.Parameters.Add(dataObjectFactory.CreateCommandParameter("@Name", OleDbType.VarWChar, 255, Name));

			return OpenReader();
		}


		/// <summary>
		/// Each IsXxxNull check reads the same cached ordinal as its getter. There are 22 such
		/// checks, one for each string or numeric column, and none for the six bool columns.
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
		public bool IsEmptyNotNULLStringCountNull()
		{
			return DataRecord.IsDBNull(m_EmptyNotNULLStringCountOrdinal);
		}
		#endregion

		#region Protected Declarations

		/// <summary>
		/// These fields default to 0 until SetColumnOrdinals assigns them, so they only mean
		/// anything after it has run for the current result set. They are protected, so subclasses
		/// can index DataRecord with them too.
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

		#endregion
	}
	#endregion
}

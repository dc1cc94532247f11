/*
 * Reads rows that each describe one column of a schema object (owner, name, data type, size,
 * defaults, rules, identity settings, counts and more) and exposes every result column as a typed
 * property. A caller runs SelectAll, which uses a stored procedure, or SelectByQuery, which uses
 * dynamic SQL. Both build CommandSelect on the Connection created in the constructor and then call
 * OpenReader. When the base Read runs, SetColumnOrdinals caches each column's position by name
 * into the protected fields. The getters read DataRecord at those cached positions. Callers should
 * test a column with its Is...Null method before reading it.
 */
using System;
using System.Data;
using System.Data.SqlTypes;
using RAD.AppFramework;
using RAD.AppFramework.QueryObjects;
using RAD.AppFramework.Data;
namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	public class viewschemaColumnsDataReaderBase: StronglyTypedDataReader
	{
		#region Private Data Members
		/// <summary>
		/// One cached position per result column, all filled together by SetColumnOrdinals. Until
		/// that runs they hold the int default of 0, so every getter would read column 0.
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

		#region Default ( Empty ) Class Constructor
		/// <summary>
		/// The constructor only creates the connection from the shared factory. No command exists
		/// until SelectAll or SelectByQuery runs, so one of them must be called before any row can
		/// be read.
		/// </summary>
		public viewschemaColumnsDataReaderBase()
		{
			DatabaseAccessObjectFactory factory  = Common.CommonFactory.CreateDataObjectFactory();
			this.Connection = factory.CreateConnection();
		}
		#endregion // End of Default ( Empty ) Class Constructor
		#region Public Properties

		public string ObjectOwner
		{
			get
			{

				try 
				{
					// DBNull.Value is not a String, so a null column makes this cast throw
					// InvalidCastException. The catch rethrows it as StrongTypingException; call
					// IsObjectOwnerNull first to avoid the exception.
					return ( String )DataRecord[m_ObjectOwnerOrdinal];
				}
				catch ( InvalidCastException e )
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
					return ( String )DataRecord[m_ObjectNameOrdinal];
				}
				catch ( InvalidCastException e )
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
					return ( String )DataRecord[m_NameOrdinal];
				}
				catch ( InvalidCastException e )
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
					return ( String )DataRecord[m_ObjectTypeOrdinal];
				}
				catch ( InvalidCastException e )
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		/// <summary>
		/// Key has no try/catch and no IsKeyNull companion, so a DBNull here surfaces as a plain
		/// InvalidCastException. The same holds for Allow_Nulls, Default_Object, Identity,
		/// Is_RowGUID and IsClusteredIndexCandidate.
		/// </summary>
		public bool Key
		{
			get
			{
				return ( Boolean )DataRecord[m_KeyOrdinal];
			}
		}

		public string Datatype
		{
			get
			{

				try 
				{
					return ( String )DataRecord[m_DatatypeOrdinal];
				}
				catch ( InvalidCastException e )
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
					// Unboxing to Int32 needs the stored value to be exactly Int32. A smallint or
					// bigint value also throws InvalidCastException and gets the same DBNull
					// message, not only a real null.
					return ( Int32 )DataRecord[m_LengthOrdinal];
				}
				catch ( InvalidCastException e )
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
					return ( Int32 )DataRecord[m_PrecisionOrdinal];
				}
				catch ( InvalidCastException e )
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
					return ( Int32 )DataRecord[m_ScaleOrdinal];
				}
				catch ( InvalidCastException e )
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		public bool Allow_Nulls
		{
			get
			{
				return ( Boolean )DataRecord[m_Allow_NullsOrdinal];
			}
		}

		public string Default_Value
		{
			get
			{

				try 
				{
					return ( String )DataRecord[m_Default_ValueOrdinal];
				}
				catch ( InvalidCastException e )
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		/// <summary>
		/// Default_Object is read as a bool, while the neighbouring Default_Value and Default_Owner
		/// are strings that have null checks.
		/// </summary>
		public bool Default_Object
		{
			get
			{
				return ( Boolean )DataRecord[m_Default_ObjectOrdinal];
			}
		}

		public string Default_Owner
		{
			get
			{

				try 
				{
					return ( String )DataRecord[m_Default_OwnerOrdinal];
				}
				catch ( InvalidCastException e )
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
					return ( String )DataRecord[m_RuleOrdinal];
				}
				catch ( InvalidCastException e )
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
					return ( String )DataRecord[m_Rule_OwnerOrdinal];
				}
				catch ( InvalidCastException e )
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		public bool Identity
		{
			get
			{
				return ( Boolean )DataRecord[m_IdentityOrdinal];
			}
		}

		public int Identity_Seed
		{
			get
			{

				try 
				{
					// This follows the same exact-Int32 unboxing rule as Length. Test
					// IsIdentity_SeedNull before reading.
					return ( Int32 )DataRecord[m_Identity_SeedOrdinal];
				}
				catch ( InvalidCastException e )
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
					return ( Int32 )DataRecord[m_Identity_IncrementOrdinal];
				}
				catch ( InvalidCastException e )
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		public bool Is_RowGUID
		{
			get
			{
				return ( Boolean )DataRecord[m_Is_RowGUIDOrdinal];
			}
		}

		public string Formula
		{
			get
			{

				try 
				{
					return ( String )DataRecord[m_FormulaOrdinal];
				}
				catch ( InvalidCastException e )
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
					return ( String )DataRecord[m_CollationOrdinal];
				}
				catch ( InvalidCastException e )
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
					return ( String )DataRecord[m_DescriptionOrdinal];
				}
				catch ( InvalidCastException e )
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
					return ( Int32 )DataRecord[m_OrderOrdinal];
				}
				catch ( InvalidCastException e )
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
					return ( Int32 )DataRecord[m_RecCountOrdinal];
				}
				catch ( InvalidCastException e )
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
					return ( Int32 )DataRecord[m_UniqueCountOrdinal];
				}
				catch ( InvalidCastException e )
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
					// UniquePercentage is unboxed as Int16, so the column must come back as
					// exactly smallint. An Int32 value such as 42 would throw here and be reported
					// as DBNull.
					return ( Int16 )DataRecord[m_UniquePercentageOrdinal];
				}
				catch ( InvalidCastException e )
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		public bool IsClusteredIndexCandidate
		{
			get
			{
				return ( Boolean )DataRecord[m_IsClusteredIndexCandidateOrdinal];
			}
		}

		public int EmptyNotNULLStringCount
		{
			get
			{

				try 
				{
					return ( Int32 )DataRecord[m_EmptyNotNULLStringCountOrdinal];
				}
				catch ( InvalidCastException e )
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
		#endregion //End of Public Properties

		#region Public Methods
		/// <summary>
		/// SetColumnOrdinals is AutoGenerated and 
		/// is called from Base.Read() method which gets called whenever Read method is called on 
		/// inherited classes or if someone call it explicitly
		/// </summary>

		protected override void SetColumnOrdinals()
		{
			// Each name is looked up once per result, so the getters do no name search. Lookup by
			// name means the select may return the columns in any order, but all 28 names must be
			// present, or GetOrdinal throws and no ordinal after that point is set.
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

		/// <summary>
		/// SelectAll is AutoGenerated and 
		/// defines the stored procedure to execute for this reader
		/// </summary>
		public bool SelectAll()
		{
			// A new factory is made on every call. CommandSelect is replaced each time, so only
			// the most recent select determines what OpenReader opens.
			DatabaseAccessObjectFactory factory  = Common.CommonFactory.CreateDataObjectFactory();
			CommandSelect = factory.CreateCommand(Connection, CommandType.StoredProcedure);		
			// No parameters are added to the command; it runs with the procedure name alone.
			CommandSelect.CommandText = "gp_viewschemaColumns_SelectAll";

			// The bool from the base OpenReader is returned unchanged.
			return (OpenReader());
		}
		/// <summary>
		/// SelectByQuery is AutoGenerated and 
		/// defines the Dynamic Query to execute for this reader
		/// </summary>
		public bool SelectByQuery( Query queryDefinition)
		{
			DatabaseAccessObjectFactory factory  = Common.CommonFactory.CreateDataObjectFactory();
			CommandSelect = factory.CreateCommand(Connection, CommandType.Text);			
			// An empty TableName is replaced by the default view name. This writes into the
			// caller's Query object, so the name stays on it after the call. A null
			// queryDefinition throws NullReferenceException here, after the command has already
			// been created.
			if ( queryDefinition.TableName.Length == 0 )
				queryDefinition.TableName = "viewviewschemaColumns";
		  
			// BuildCommand runs after the table-name default so that the command it fills in sees
			// the default name.
			queryDefinition.BuildCommand(CommandSelect);
			return (OpenReader());
		}
		/// <summary>
		/// Each Is...Null method tests the current row, so call it only after Read has positioned a
		/// row and set the ordinals. Calling it before a string or int getter avoids the
		/// StrongTypingException.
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
		/// Null checks exist only for the 22 string, int and Int16 columns; the six bool columns
		/// have none.
		/// </summary>
		public bool IsEmptyNotNULLStringCountNull()
		{
			return DataRecord.IsDBNull(m_EmptyNotNULLStringCountOrdinal);
		}


		#endregion //End of Public Methods
	}
}

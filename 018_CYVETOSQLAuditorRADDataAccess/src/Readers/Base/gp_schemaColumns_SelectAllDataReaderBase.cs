/*
 * Reads rows of per-column schema information (owner, type, key, identity, defaults, rules,
 * collation and row statistics) and exposes each field of the current row as a typed property.
 * SelectAll or SelectByQuery builds CommandSelect on the connection made in the constructor and
 * hands it to OpenReader. SetColumnOrdinals then maps each column name to its position. Every
 * property getter and Is...Null check reads the current DataRecord through those stored positions.
 * A caller should test the matching Is...Null method before reading a nullable property, because a
 * null value makes the getter throw instead of returning a default.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	using System;
	using System.Data;

	using global::RAD.AppFramework.Data;
	using global::RAD.AppFramework.QueryObjects;
	using CYVETO.SQLAuditor.RAD.Common;

	public class gp_schemaColumns_SelectAllDataReaderBase : StronglyTypedDataReader
	{
		/// <summary>
		/// Positions of the result columns, one per property below. Each one stays 0 until
		/// SetColumnOrdinals assigns it, so a getter called before then reads column 0 whatever its
		/// name says.
		/// </summary>
		protected int	m_ObjectOwnerOrdinal				;
		protected int 	m_ObjectNameOrdinal					;
		protected int 	m_NameOrdinal						;
		protected int 	m_ObjectTypeOrdinal					;
		protected int 	m_KeyOrdinal						;
		protected int 	m_DatatypeOrdinal					;
		protected int 	m_LengthOrdinal						;
		protected int 	m_PrecisionOrdinal					;
		protected int 	m_ScaleOrdinal						;
		protected int 	m_Allow_NullsOrdinal				;
		protected int 	m_Default_ValueOrdinal				;
		protected int 	m_Default_ObjectOrdinal				;
		protected int 	m_Default_OwnerOrdinal				;
		protected int 	m_RuleOrdinal						;
		protected int 	m_Rule_OwnerOrdinal					;
		protected int 	m_IdentityOrdinal					;
		protected int 	m_Identity_SeedOrdinal				;
		protected int 	m_Identity_IncrementOrdinal			;
		protected int 	m_Is_RowGUIDOrdinal					;
		protected int 	m_FormulaOrdinal					;
		protected int 	m_CollationOrdinal					;
		protected int 	m_DescriptionOrdinal				;
		protected int 	m_OrderOrdinal						;
		protected int 	m_RecCountOrdinal					;
		protected int 	m_UniqueCountOrdinal				;
		protected int 	m_UniquePercentageOrdinal			;
		protected int 	m_IsClusteredIndexCandidateOrdinal	;
		protected int 	m_EmptyNotNULLStringCountOrdinal	;		

		/// <summary>
		/// Only the connection is created here. No command exists until a Select method runs, so
		/// the properties have nothing to read until one of them succeeds.
		/// </summary>
		public gp_schemaColumns_SelectAllDataReaderBase() : 
				base()
		{
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
			this.Connection = factory.CreateConnection();
		}
		/// <summary>
		/// The indexer returns the column as object, and a database null comes back as
		/// DBNull.Value. That value fails the String cast with InvalidCastException, which is
		/// rethrown as StrongTypingException with the original kept as the inner exception. Every
		/// try/catch getter below follows this same pattern.
		/// </summary>
		public String ObjectOwner
		{
			get
			{
				try
				{
					return((String)DataRecord[m_ObjectOwnerOrdinal]);
				}
				catch( System.InvalidCastException e )
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.",e);
				}
			}
		}
		public String ObjectName
		{
			get
			{
				try
				{
					return((String)DataRecord[m_ObjectNameOrdinal]);
				}
				catch( System.InvalidCastException e )
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.",e);
				}
			}
		}
		public String Name
		{
			get
			{
				try
				{
					return((String)DataRecord[m_NameOrdinal]);
				}
				catch( System.InvalidCastException e )
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.",e);
				}
			}
		}
		public String ObjectType
		{
			get
			{
				try
				{
					return((String)DataRecord[m_ObjectTypeOrdinal]);
				}
				catch( System.InvalidCastException e )
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.",e);
				}
			}
		}
		/// <summary>
		/// This getter has no try/catch and the class has no IsKeyNull, so a DBNull here surfaces
		/// as the bare InvalidCastException rather than StrongTypingException.
		/// </summary>
		public Boolean Key
		{
			get
			{
				return((Boolean)DataRecord[m_KeyOrdinal]);
			}
		}
		public String Datatype
		{
			get
			{
				try
				{
					return((String)DataRecord[m_DatatypeOrdinal]);
				}
				catch( System.InvalidCastException e )
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.",e);
				}
			}
		}
		/// <summary>
		/// Unboxing needs the stored value to be exactly a boxed Int32. A boxed Int16 or Int64 also
		/// fails the cast and lands in the same catch, so it is reported with the DBNull message.
		/// </summary>
		public Int32 Length
		{
			get
			{
				try
				{
					return((Int32)DataRecord[m_LengthOrdinal]);
				}
				catch( System.InvalidCastException e )
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.",e);
				}
			}
		}
		public Int32 Precision
		{
			get
			{
				try
				{
					return((Int32)DataRecord[m_PrecisionOrdinal]);
				}
				catch( System.InvalidCastException e )
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.",e);
				}
			}
		}
		public Int32 Scale
		{
			get
			{
				try
				{
					return((Int32)DataRecord[m_ScaleOrdinal]);
				}
				catch( System.InvalidCastException e )
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.",e);
				}
			}
		}
		/// <summary>
		/// Same unwrapped cast as Key, and there is no null check for this column either.
		/// </summary>
		public Boolean Allow_Nulls
		{
			get
			{
				return((Boolean)DataRecord[m_Allow_NullsOrdinal]);
			}
		}
		public String Default_Value
		{
			get
			{
				try
				{
					return((String)DataRecord[m_Default_ValueOrdinal]);
				}
				catch( System.InvalidCastException e )
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.",e);
				}
			}
		}
		/// <summary>
		/// Default_Object is read as a Boolean, while Default_Value and Default_Owner are strings.
		/// </summary>
		public Boolean Default_Object
		{
			get
			{
				return((Boolean)DataRecord[m_Default_ObjectOrdinal]);
			}
		}
		public String Default_Owner
		{
			get
			{
				try
				{
					return((String)DataRecord[m_Default_OwnerOrdinal]);
				}
				catch( System.InvalidCastException e )
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.",e);
				}
			}
		}
		public String Rule
		{
			get
			{
				try
				{
					return((String)DataRecord[m_RuleOrdinal]);
				}
				catch( System.InvalidCastException e )
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.",e);
				}
			}
		}
		public String Rule_Owner
		{
			get
			{
				try
				{
					return((String)DataRecord[m_Rule_OwnerOrdinal]);
				}
				catch( System.InvalidCastException e )
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.",e);
				}
			}
		}
		/// <summary>
		/// The seed and increment getters below are separate nullable Int32 columns, each with its
		/// own null check.
		/// </summary>
		public Boolean Identity
		{
			get
			{
				return((Boolean)DataRecord[m_IdentityOrdinal]);
			}
		}
		public Int32 Identity_Seed
		{
			get
			{
				try
				{
					return((Int32)DataRecord[m_Identity_SeedOrdinal]);
				}
				catch( System.InvalidCastException e )
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.",e);
				}
			}
		}
		public Int32 Identity_Increment
		{
			get
			{
				try
				{
					return((Int32)DataRecord[m_Identity_IncrementOrdinal]);
				}
				catch( System.InvalidCastException e )
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.",e);
				}
			}
		}
		public Boolean Is_RowGUID
		{
			get
			{
				return((Boolean)DataRecord[m_Is_RowGUIDOrdinal]);
			}
		}
		public String Formula
		{
			get
			{
				try
				{
					return((String)DataRecord[m_FormulaOrdinal]);
				}
				catch( System.InvalidCastException e )
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.",e);
				}
			}
		}
		public String Collation
		{
			get
			{
				try
				{
					return((String)DataRecord[m_CollationOrdinal]);
				}
				catch( System.InvalidCastException e )
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.",e);
				}
			}
		}
		public String Description
		{
			get
			{
				try
				{
					return((String)DataRecord[m_DescriptionOrdinal]);
				}
				catch( System.InvalidCastException e )
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.",e);
				}
			}
		}
		public Int32 Order
		{
			get
			{
				try
				{
					return((Int32)DataRecord[m_OrderOrdinal]);
				}
				catch( System.InvalidCastException e )
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.",e);
				}
			}
		}
		public Int32 RecCount
		{
			get
			{
				try
				{
					return((Int32)DataRecord[m_RecCountOrdinal]);
				}
				catch( System.InvalidCastException e )
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.",e);
				}
			}
		}
		public Int32 UniqueCount
		{
			get
			{
				try
				{
					return((Int32)DataRecord[m_UniqueCountOrdinal]);
				}
				catch( System.InvalidCastException e )
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.",e);
				}
			}
		}
		/// <summary>
		/// This cast needs a boxed Int16 exactly. If the provider returns the value 75 as Int32,
		/// for example, the unbox fails and raises StrongTypingException even though the value is
		/// not null.
		/// </summary>
		public Int16 UniquePercentage
		{
			get
			{
				try
				{
					return((Int16)DataRecord[m_UniquePercentageOrdinal]);
				}
				catch( System.InvalidCastException e )
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.",e);
				}
			}
		}
		/// <summary>
		/// The sixth Boolean column read without wrapping or a null check, like Key.
		/// </summary>
		public Boolean IsClusteredIndexCandidate
		{
			get
			{
				return((Boolean)DataRecord[m_IsClusteredIndexCandidateOrdinal]);
			}
		}
		public Int32 EmptyNotNULLStringCount
		{
			get
			{
				try
				{
					return((Int32)DataRecord[m_EmptyNotNULLStringCountOrdinal]);
				}
				catch( System.InvalidCastException e )
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.",e);
				}
			}
		}		

		/// <summary>
		/// Resolves all 28 column names to positions once, so the getters can index by position
		/// afterwards. IDataReader.GetOrdinal throws IndexOutOfRangeException for a missing name,
		/// so every one of these names must appear in the result of both the stored procedure and
		/// the SelectByQuery view.
		/// </summary>
		protected override void SetColumnOrdinals()
		{
			m_ObjectOwnerOrdinal				= DataReader.GetOrdinal("ObjectOwner");
			m_ObjectNameOrdinal					= DataReader.GetOrdinal("ObjectName");
			m_NameOrdinal						= DataReader.GetOrdinal("Name");
			m_ObjectTypeOrdinal					= DataReader.GetOrdinal("ObjectType");
			m_KeyOrdinal						= DataReader.GetOrdinal("Key");
			m_DatatypeOrdinal					= DataReader.GetOrdinal("Datatype");
			m_LengthOrdinal						= DataReader.GetOrdinal("Length");
			m_PrecisionOrdinal					= DataReader.GetOrdinal("Precision");
			m_ScaleOrdinal						= DataReader.GetOrdinal("Scale");
			m_Allow_NullsOrdinal				= DataReader.GetOrdinal("Allow_Nulls");
			m_Default_ValueOrdinal				= DataReader.GetOrdinal("Default_Value");
			m_Default_ObjectOrdinal				= DataReader.GetOrdinal("Default_Object");
			m_Default_OwnerOrdinal				= DataReader.GetOrdinal("Default_Owner");
			m_RuleOrdinal						= DataReader.GetOrdinal("Rule");
			m_Rule_OwnerOrdinal					= DataReader.GetOrdinal("Rule_Owner");
			m_IdentityOrdinal					= DataReader.GetOrdinal("Identity");
			m_Identity_SeedOrdinal				= DataReader.GetOrdinal("Identity_Seed");
			m_Identity_IncrementOrdinal			= DataReader.GetOrdinal("Identity_Increment");
			m_Is_RowGUIDOrdinal					= DataReader.GetOrdinal("Is_RowGUID");
			m_FormulaOrdinal					= DataReader.GetOrdinal("Formula");
			m_CollationOrdinal					= DataReader.GetOrdinal("Collation");
			m_DescriptionOrdinal				= DataReader.GetOrdinal("Description");
			m_OrderOrdinal						= DataReader.GetOrdinal("Order");
			m_RecCountOrdinal					= DataReader.GetOrdinal("RecCount");
			m_UniqueCountOrdinal				= DataReader.GetOrdinal("UniqueCount");
			m_UniquePercentageOrdinal			= DataReader.GetOrdinal("UniquePercentage");
			m_IsClusteredIndexCandidateOrdinal	= DataReader.GetOrdinal("IsClusteredIndexCandidate");
			m_EmptyNotNULLStringCountOrdinal	= DataReader.GetOrdinal("EmptyNotNULLStringCount");
		}
		
		/// <summary>
		/// Builds a new stored procedure command on the shared Connection each time it is called,
		/// replacing any earlier CommandSelect. The Boolean returned is whatever OpenReader
		/// reports.
		/// </summary>
		public Boolean SelectAll()
		{
		    DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = factory.CreateCommand(Connection,CommandType.StoredProcedure) ;
			CommandSelect.CommandText = "gp_gp_schemaColumns_SelectAll_SelectAll";
			return OpenReader();
		}
		/// <summary>
		/// Builds a text command whose SQL is written by the Query object itself, using the view
		/// below when the query names no table.
		/// </summary>
		public Boolean SelectByQuery(global::RAD.AppFramework.QueryObjects.Query queryDefinition)
		{
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = factory.CreateCommand(Connection,CommandType.Text ) ;
			// An empty TableName is filled in on the caller's own Query object, so the default
			// stays on it after the call. A null TableName throws NullReferenceException at
			// .Length before anything runs.
			if(0 == queryDefinition.TableName.Length)
			{
				queryDefinition.TableName="viewgp_schemaColumns_SelectAll";
			}
			// This call must follow the default above, or the command would be built against an
			// empty table name.
			queryDefinition.BuildCommand(CommandSelect);
			return OpenReader();
		}
		
		/// <summary>
		/// The null checks cover only the string and numeric columns. The six Boolean columns have
		/// none, so for those columns a null shows up as an exception from the getter.
		/// </summary>
		public Boolean IsObjectOwnerNull()
		{
			return DataRecord.IsDBNull(m_ObjectOwnerOrdinal);
		}
		public Boolean IsObjectNameNull()
		{
			return DataRecord.IsDBNull(m_ObjectNameOrdinal);
		}
		public Boolean IsNameNull()
		{
			return DataRecord.IsDBNull(m_NameOrdinal);
		}
		public Boolean IsObjectTypeNull()
		{
			return DataRecord.IsDBNull(m_ObjectTypeOrdinal);
		}
		public Boolean IsDatatypeNull()
		{
			return DataRecord.IsDBNull(m_DatatypeOrdinal);
		}
		public Boolean IsLengthNull()
		{
			return DataRecord.IsDBNull(m_LengthOrdinal);
		}
		public Boolean IsPrecisionNull()
		{
			return DataRecord.IsDBNull(m_PrecisionOrdinal);
		}
		public Boolean IsScaleNull()
		{
			return DataRecord.IsDBNull(m_ScaleOrdinal);
		}
		public Boolean IsDefault_ValueNull()
		{
			return DataRecord.IsDBNull(m_Default_ValueOrdinal);
		}
		public Boolean IsDefault_OwnerNull()
		{
			return DataRecord.IsDBNull(m_Default_OwnerOrdinal);
		}
		public Boolean IsRuleNull()
		{
			return DataRecord.IsDBNull(m_RuleOrdinal);
		}
		public Boolean IsRule_OwnerNull()
		{
			return DataRecord.IsDBNull(m_Rule_OwnerOrdinal);
		}
		public Boolean IsIdentity_SeedNull()
		{
			return DataRecord.IsDBNull(m_Identity_SeedOrdinal);
		}
		public Boolean IsIdentity_IncrementNull()
		{
			return DataRecord.IsDBNull(m_Identity_IncrementOrdinal);
		}
		public Boolean IsFormulaNull()
		{
			return DataRecord.IsDBNull(m_FormulaOrdinal);
		}
		public Boolean IsCollationNull()
		{
			return DataRecord.IsDBNull(m_CollationOrdinal);
		}
		public Boolean IsDescriptionNull()
		{
			return DataRecord.IsDBNull(m_DescriptionOrdinal);
		}
		public Boolean IsOrderNull()
		{
			return DataRecord.IsDBNull(m_OrderOrdinal);
		}
		public Boolean IsRecCountNull()
		{
			return DataRecord.IsDBNull(m_RecCountOrdinal);
		}
		public Boolean IsUniqueCountNull()
		{
			return DataRecord.IsDBNull(m_UniqueCountOrdinal);
		}
		public Boolean IsUniquePercentageNull()
		{
			return DataRecord.IsDBNull(m_UniquePercentageOrdinal);
		}
		public Boolean IsEmptyNotNULLStringCountNull()
		{
			return DataRecord.IsDBNull(m_EmptyNotNULLStringCountOrdinal);
		}		
	}
}

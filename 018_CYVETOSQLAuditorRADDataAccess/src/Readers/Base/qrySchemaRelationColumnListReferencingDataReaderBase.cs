/*
 * Turns each row of a result set into typed properties. The row has 34 named columns covering a
 * relation, a referenced table, column and key, index and cascade flags, and an object column's
 * type, default, rule, identity, formula, collation and description. SelectAll runs a stored
 * procedure and SelectByQuery runs a command built from a Query object, both on the connection
 * made in the constructor. SetColumnOrdinals resolves all 34 names to positions, which every
 * accessor and null check then reads. The string and int columns each have a null check and turn a
 * failed cast into StrongTypingException; the ten bool columns have neither.
 */
using System;
using System.Data;
using System.Data.SqlTypes;
using System.Data.Common;
using System.Data.OleDb;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	/// <summary>
	/// The qrySchemaRelationColumnListReferencingDataReaderBase class sets up the DataReader functionality for qrySchemaRelationColumnListReferencing.
	/// IMPORTANT: You should not modify this class (qrySchemaRelationColumnListReferencingDataReaderBase). 
	/// If you need to customize the logic for qrySchemaRelationColumnListReferencing 	/// use the qrySchemaRelationColumnListReferencingDataReader class instead since it contains all of the methods from this qrySchemaRelationColumnListReferencingDataReaderBase class.
	/// </summary>
	public class qrySchemaRelationColumnListReferencingDataReaderBase : StronglyTypedDataReader
	{
		#region Strongly Typed Ordinal Members
		/// <summary>
		/// There is one position per column, 34 in all, each filled by SetColumnOrdinals. Each
		/// property and Is...Null method reads only its own field.
		/// </summary>
		protected int m_RelationNameOrdinal;
		protected int m_ReferencedTableOwnerOrdinal;
		protected int m_ReferencedTableNameOrdinal;
		protected int m_ReferencedColumnOrdinal;
		protected int m_ReferencedKeyOrdinal;
		protected int m_OrderOrdinal;
		protected int m_FillFactorOrdinal;
		protected int m_CheckedOrdinal;
		protected int m_ClusteredOrdinal;
		protected int m_ExcludeReplicationOrdinal;
		protected int m_IsUpdateCascadeOrdinal;
		protected int m_IsDeleteCascadeOrdinal;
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
		protected int m_Default_ObjectOrdinal;
		protected int m_Default_ValueOrdinal;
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
		#endregion

		#region Constructors And Destructors
		/// <summary>
		/// Creates the single connection to which both SelectAll and SelectByQuery attach their
		/// commands. No command exists until one of them runs.
		/// </summary>
		public qrySchemaRelationColumnListReferencingDataReaderBase()
		{
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
			Connection = factory.CreateConnection();
		}
		#endregion

		#region Type-Safe Column Value Accessors
		public string RelationName
		{
			get
			{
				try
				{
					// The string cast fails only for a non-string value such as DBNull. That
					// InvalidCastException is rethrown as StrongTypingException with the original
					// as its inner exception.
					return ((string)(DataRecord[m_RelationNameOrdinal]));
				}
				catch (InvalidCastException icEx)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", icEx);
				}
			}
		}

		public string ReferencedTableOwner
		{
			get
			{
				try
				{
					return ((string)(DataRecord[m_ReferencedTableOwnerOrdinal]));
				}
				catch (InvalidCastException icEx)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", icEx);
				}
			}
		}

		public string ReferencedTableName
		{
			get
			{
				try
				{
					return ((string)(DataRecord[m_ReferencedTableNameOrdinal]));
				}
				catch (InvalidCastException icEx)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", icEx);
				}
			}
		}

		public string ReferencedColumn
		{
			get
			{
				try
				{
					return ((string)(DataRecord[m_ReferencedColumnOrdinal]));
				}
				catch (InvalidCastException icEx)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", icEx);
				}
			}
		}

		/// <summary>
		/// ReferencedKey is a string column read from its own position. It is a different column
		/// from the bool Key further down.
		/// </summary>
		public string ReferencedKey
		{
			get
			{
				try
				{
					return ((string)(DataRecord[m_ReferencedKeyOrdinal]));
				}
				catch (InvalidCastException icEx)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", icEx);
				}
			}
		}

		public int Order
		{
			get
			{
				try
				{
					// Unboxing needs an exact Int32, so a DBNull or a differently typed number
					// ends in StrongTypingException. Call IsOrderNull before reading.
					return ((int)(DataRecord[m_OrderOrdinal]));
				}
				catch (InvalidCastException icEx)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", icEx);
				}
			}
		}

		public int FillFactor
		{
			get
			{
				try
				{
					// FillFactor follows the same int rule as Order and has its own
					// IsFillFactorNull check.
					return ((int)(DataRecord[m_FillFactorOrdinal]));
				}
				catch (InvalidCastException icEx)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", icEx);
				}
			}
		}

		public bool Checked
		{
			get
			{
				// Bool columns are cast without a try block. A DBNull here escapes as a plain
				// InvalidCastException rather than StrongTypingException, and this class has no
				// IsCheckedNull to test first.
				return ((bool)(DataRecord[m_CheckedOrdinal]));
			}
		}

		public bool Clustered
		{
			get
			{
				// This is the same unwrapped bool cast as Checked, so a caller expecting nulls in
				// this column must catch InvalidCastException itself.
				return ((bool)(DataRecord[m_ClusteredOrdinal]));
			}
		}

		public bool ExcludeReplication
		{
			get
			{
				return ((bool)(DataRecord[m_ExcludeReplicationOrdinal]));
			}
		}

		public bool IsUpdateCascade
		{
			get
			{
				// IsUpdateCascade and IsDeleteCascade are two separate flag columns, each read
				// with the same unwrapped bool cast.
				return ((bool)(DataRecord[m_IsUpdateCascadeOrdinal]));
			}
		}

		public bool IsDeleteCascade
		{
			get
			{
				return ((bool)(DataRecord[m_IsDeleteCascadeOrdinal]));
			}
		}

		public string ObjectOwner
		{
			get
			{
				try
				{
					return ((string)(DataRecord[m_ObjectOwnerOrdinal]));
				}
				catch (InvalidCastException icEx)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", icEx);
				}
			}
		}

		public string ObjectName
		{
			get
			{
				try
				{
					return ((string)(DataRecord[m_ObjectNameOrdinal]));
				}
				catch (InvalidCastException icEx)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", icEx);
				}
			}
		}

		public string Name
		{
			get
			{
				try
				{
					// Name has its own position and null check, apart from ObjectName, ObjectOwner
					// and the Referenced columns. A row can therefore carry a value in one and
					// DBNull in another.
					return ((string)(DataRecord[m_NameOrdinal]));
				}
				catch (InvalidCastException icEx)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", icEx);
				}
			}
		}

		public string ObjectType
		{
			get
			{
				try
				{
					return ((string)(DataRecord[m_ObjectTypeOrdinal]));
				}
				catch (InvalidCastException icEx)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", icEx);
				}
			}
		}

		public bool Key
		{
			get
			{
				// Key reads a bool column, while ReferencedKey above reads a string. The two never
				// share a position.
				return ((bool)(DataRecord[m_KeyOrdinal]));
			}
		}

		public string Datatype
		{
			get
			{
				try
				{
					return ((string)(DataRecord[m_DatatypeOrdinal]));
				}
				catch (InvalidCastException icEx)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", icEx);
				}
			}
		}

		public int Length
		{
			get
			{
				try
				{
					// Length, Precision and Scale are independent int columns, and each may be
					// DBNull on its own. A row with Length set and Precision null reads Length
					// fine but throws on Precision, so test each with its own Is...Null method.
					return ((int)(DataRecord[m_LengthOrdinal]));
				}
				catch (InvalidCastException icEx)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", icEx);
				}
			}
		}

		public int Precision
		{
			get
			{
				try
				{
					return ((int)(DataRecord[m_PrecisionOrdinal]));
				}
				catch (InvalidCastException icEx)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", icEx);
				}
			}
		}

		public int Scale
		{
			get
			{
				try
				{
					return ((int)(DataRecord[m_ScaleOrdinal]));
				}
				catch (InvalidCastException icEx)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", icEx);
				}
			}
		}

		public bool Allow_Nulls
		{
			get
			{
				// Allow_Nulls is itself an unwrapped bool, so a DBNull in this flag column throws
				// InvalidCastException.
				return ((bool)(DataRecord[m_Allow_NullsOrdinal]));
			}
		}

		public bool Default_Object
		{
			get
			{
				// Default_Object is a bool flag with no null handling, whereas Default_Value and
				// Default_Owner below are nullable strings with their own checks.
				return ((bool)(DataRecord[m_Default_ObjectOrdinal]));
			}
		}

		public string Default_Value
		{
			get
			{
				try
				{
					return ((string)(DataRecord[m_Default_ValueOrdinal]));
				}
				catch (InvalidCastException icEx)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", icEx);
				}
			}
		}

		public string Default_Owner
		{
			get
			{
				try
				{
					return ((string)(DataRecord[m_Default_OwnerOrdinal]));
				}
				catch (InvalidCastException icEx)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", icEx);
				}
			}
		}

		public string Rule
		{
			get
			{
				try
				{
					return ((string)(DataRecord[m_RuleOrdinal]));
				}
				catch (InvalidCastException icEx)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", icEx);
				}
			}
		}

		public string Rule_Owner
		{
			get
			{
				try
				{
					return ((string)(DataRecord[m_Rule_OwnerOrdinal]));
				}
				catch (InvalidCastException icEx)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", icEx);
				}
			}
		}

		public bool Identity
		{
			get
			{
				// Identity is a bool flag read without null handling. Identity_Seed and
				// Identity_Increment below are int columns with null checks, read separately from
				// this flag.
				return ((bool)(DataRecord[m_IdentityOrdinal]));
			}
		}

		public int Identity_Seed
		{
			get
			{
				try
				{
					return ((int)(DataRecord[m_Identity_SeedOrdinal]));
				}
				catch (InvalidCastException icEx)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", icEx);
				}
			}
		}

		public int Identity_Increment
		{
			get
			{
				try
				{
					return ((int)(DataRecord[m_Identity_IncrementOrdinal]));
				}
				catch (InvalidCastException icEx)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", icEx);
				}
			}
		}

		public bool Is_RowGUID
		{
			get
			{
				return ((bool)(DataRecord[m_Is_RowGUIDOrdinal]));
			}
		}

		public string Formula
		{
			get
			{
				try
				{
					// Formula is read like the other nullable strings; IsFormulaNull tells a
					// DBNull apart from a real value.
					return ((string)(DataRecord[m_FormulaOrdinal]));
				}
				catch (InvalidCastException icEx)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", icEx);
				}
			}
		}

		public string Collation
		{
			get
			{
				try
				{
					// Collation is read by name from this result set, so its position is unrelated
					// to the Collation column of other readers.
					return ((string)(DataRecord[m_CollationOrdinal]));
				}
				catch (InvalidCastException icEx)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", icEx);
				}
			}
		}

		public string Description
		{
			get
			{
				try
				{
					return ((string)(DataRecord[m_DescriptionOrdinal]));
				}
				catch (InvalidCastException icEx)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", icEx);
				}
			}
		}

		#endregion
				
		
		#region Column Ordinal Initialization
		/// <summary>
		/// All 34 names are resolved by name, so the result set may list them in any order. Every
		/// name must exist, though: if GetOrdinal fails partway, the fields after that point keep
		/// their previous values.
		/// </summary>
		protected override void SetColumnOrdinals()
		{
			m_RelationNameOrdinal = DataReader.GetOrdinal("RelationName");
			m_ReferencedTableOwnerOrdinal = DataReader.GetOrdinal("ReferencedTableOwner");
			m_ReferencedTableNameOrdinal = DataReader.GetOrdinal("ReferencedTableName");
			m_ReferencedColumnOrdinal = DataReader.GetOrdinal("ReferencedColumn");
			m_ReferencedKeyOrdinal = DataReader.GetOrdinal("ReferencedKey");
			// Order, Key, Rule and Identity are looked up by these literal strings, which must
			// match the column names the procedure or view returns.
			m_OrderOrdinal = DataReader.GetOrdinal("Order");
			m_FillFactorOrdinal = DataReader.GetOrdinal("FillFactor");
			m_CheckedOrdinal = DataReader.GetOrdinal("Checked");
			m_ClusteredOrdinal = DataReader.GetOrdinal("Clustered");
			m_ExcludeReplicationOrdinal = DataReader.GetOrdinal("ExcludeReplication");
			m_IsUpdateCascadeOrdinal = DataReader.GetOrdinal("IsUpdateCascade");
			m_IsDeleteCascadeOrdinal = DataReader.GetOrdinal("IsDeleteCascade");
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
			m_Default_ObjectOrdinal = DataReader.GetOrdinal("Default_Object");
			m_Default_ValueOrdinal = DataReader.GetOrdinal("Default_Value");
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
		}
		#endregion

		#region DataReader Helpers
		/// <summary>
		/// This runs the stored procedure with no parameters. This reader has no keyed Select
		/// method, so any filtering goes through SelectByQuery.
		/// </summary>
		public bool SelectAll()
		{
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = factory.CreateCommand(Connection, System.Data.CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_qrySchemaRelationColumnListReferencing_SelectAll";
			return OpenReader();
		}

		/// <summary>
		/// An empty TableName falls back to the view and is written into the caller's Query object
		/// before BuildCommand receives CommandSelect. A Query that already names a table keeps
		/// that name.
		/// </summary>
		public bool SelectByQuery(Query queryDefinition)
		{
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = factory.CreateCommand(Connection, System.Data.CommandType.Text);
			if (queryDefinition.TableName.Length == 0)
			{
				queryDefinition.TableName = "viewqrySchemaRelationColumnListReferencing";
			}

			queryDefinition.BuildCommand(CommandSelect);
			return OpenReader();
		}
		#endregion
		
		#region Null Value Helpers
		/// <summary>
		/// Null checks exist only for the 24 string and int columns. Test the matching one before
		/// reading a property to avoid StrongTypingException.
		/// </summary>
		public bool IsRelationNameNull()
		{
			return DataRecord.IsDBNull(m_RelationNameOrdinal);
		}

		public bool IsReferencedTableOwnerNull()
		{
			return DataRecord.IsDBNull(m_ReferencedTableOwnerOrdinal);
		}

		public bool IsReferencedTableNameNull()
		{
			return DataRecord.IsDBNull(m_ReferencedTableNameOrdinal);
		}

		public bool IsReferencedColumnNull()
		{
			return DataRecord.IsDBNull(m_ReferencedColumnOrdinal);
		}

		public bool IsReferencedKeyNull()
		{
			return DataRecord.IsDBNull(m_ReferencedKeyOrdinal);
		}

		public bool IsOrderNull()
		{
			return DataRecord.IsDBNull(m_OrderOrdinal);
		}

		public bool IsFillFactorNull()
		{
			return DataRecord.IsDBNull(m_FillFactorOrdinal);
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
		/// IsIdentity_SeedNull and IsIdentity_IncrementNull read the same positions as their
		/// properties, so each one guards exactly one accessor.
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

		/// <summary>
		/// IsDescriptionNull uses m_DescriptionOrdinal, the same position Description reads, so
		/// both see the same field of the current record.
		/// </summary>
		public bool IsDescriptionNull()
		{
			return DataRecord.IsDBNull(m_DescriptionOrdinal);
		}

		#endregion
	} //End of class qrySchemaRelationColumnListReferencingDataReaderBase
}

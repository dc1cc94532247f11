/*
 * Exposes a 23-column result set as typed, read-only properties over the current record. The rows
 * come either from a stored procedure or from a Query built against a view. The constructor makes
 * the connection, and SelectAll or SelectByQuery binds a new command to it, stores it in
 * CommandSelect and returns the inherited OpenReader result. SetColumnOrdinals has to cache each
 * column's position by name, and every getter and Is...Null method reads DataRecord at that
 * position. String and Int32 getters rethrow a failed cast as StrongTypingException; the one
 * Boolean getter does not.
 */
#region Using Directives

using System;

using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;

using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.DataAccess;

#endregion

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
    /// <summary>
    /// Declares only the 23 cached ordinals; Connection, CommandSelect, DataReader and DataRecord
    /// come from StronglyTypedDataReader.
    /// </summary>
    public class qryScriptRuleTableMissingStandardColumnsDataReaderBase : StronglyTypedDataReader
    {
        #region Protected Column Ordinals

        /// <summary>
        /// One zero-based position per column, written by SetColumnOrdinals and read by the
        /// matching getter and null check. All are 0 until then, so any getter used earlier reads
        /// the first column. A column added to the result set needs a field here, a line in
        /// SetColumnOrdinals and a property before it can be read.
        /// </summary>
        protected int m_ObjectOwnerOrdinal;
        protected int m_ObjectNameOrdinal;
        protected int m_ObjectTypeOrdinal;
        protected int m_NameOrdinal;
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
        #endregion

        #region Constructors

        public  qryScriptRuleTableMissingStandardColumnsDataReaderBase()
        {
            // Creates the single connection that both select methods later bind their commands to.
            // The factory call is repeated in each select only to make the command.
            DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
            this.Connection = factory.CreateConnection();
        }

        #endregion

        #region Public Properties

        //-----------------------------------------------------------------
        /// <summary>
        /// Property ObjectOwner
        /// </summary>
        //-----------------------------------------------------------------
        public System.String ObjectOwner
        {
            get
            {
                try
                {
                    // Unboxes the current value as String. DBNull.Value fails the cast and is
                    // rethrown below, so use IsObjectOwnerNull when the owner may be empty.
                    return (System.String)this.DataRecord.GetValue(m_ObjectOwnerOrdinal);
                }
                catch(InvalidCastException ex)
                {
                    // Rethrows with the cast failure as InnerException, so the failed unboxing is
                    // still available when diagnosing a bad row.
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
                 }
            }
        }

        //-----------------------------------------------------------------
        /// <summary>
        /// Property ObjectName
        /// </summary>
        //-----------------------------------------------------------------
        public System.String ObjectName
        {
            get
            {
                try
                {
                    return (System.String)this.DataRecord.GetValue(m_ObjectNameOrdinal);
                }
                catch(InvalidCastException ex)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
                 }
            }
        }

        //-----------------------------------------------------------------
        /// <summary>
        /// Property ObjectType
        /// </summary>
        //-----------------------------------------------------------------
        public System.String ObjectType
        {
            get
            {
                try
                {
                    return (System.String)this.DataRecord.GetValue(m_ObjectTypeOrdinal);
                }
                catch(InvalidCastException ex)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
                 }
            }
        }

        //-----------------------------------------------------------------
        /// <summary>
        /// Property Name
        /// </summary>
        //-----------------------------------------------------------------
        public System.String Name
        {
            get
            {
                try
                {
                    // Reads the column literally called Name, which is separate from ObjectName.
                    // Both are String and throw on DBNull independently.
                    return (System.String)this.DataRecord.GetValue(m_NameOrdinal);
                }
                catch(InvalidCastException ex)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
                 }
            }
        }

        //-----------------------------------------------------------------
        /// <summary>
        /// Property Key
        /// </summary>
        //-----------------------------------------------------------------
        public System.Int32 Key
        {
            get
            {
                try
                {
                    // Key is read as Int32 by unboxing, which demands an exactly Int32 boxed
                    // value. A DBNull, or for instance a boxed Int16 or Byte, would throw
                    // InvalidCastException and be rethrown as StrongTypingException.
                    return (System.Int32)this.DataRecord.GetValue(m_KeyOrdinal);
                }
                catch(InvalidCastException ex)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
                 }
            }
        }

        //-----------------------------------------------------------------
        /// <summary>
        /// Property Datatype
        /// </summary>
        //-----------------------------------------------------------------
        public System.String Datatype
        {
            get
            {
                try
                {
                    return (System.String)this.DataRecord.GetValue(m_DatatypeOrdinal);
                }
                catch(InvalidCastException ex)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
                 }
            }
        }

        //-----------------------------------------------------------------
        /// <summary>
        /// Property Length
        /// </summary>
        //-----------------------------------------------------------------
        public System.Int32 Length
        {
            get
            {
                try
                {
                    // Length follows the same unboxing rule. A DBNull throws instead of returning
                    // 0, so callers must test IsLengthNull first.
                    return (System.Int32)this.DataRecord.GetValue(m_LengthOrdinal);
                }
                catch(InvalidCastException ex)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
                 }
            }
        }

        //-----------------------------------------------------------------
        /// <summary>
        /// Property Precision
        /// </summary>
        //-----------------------------------------------------------------
        public System.Int32 Precision
        {
            get
            {
                try
                {
                    // Precision and Scale are separate reads, so on the same row one can succeed
                    // while the other throws.
                    return (System.Int32)this.DataRecord.GetValue(m_PrecisionOrdinal);
                }
                catch(InvalidCastException ex)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
                 }
            }
        }

        //-----------------------------------------------------------------
        /// <summary>
        /// Property Scale
        /// </summary>
        //-----------------------------------------------------------------
        public System.Int32 Scale
        {
            get
            {
                try
                {
                    return (System.Int32)this.DataRecord.GetValue(m_ScaleOrdinal);
                }
                catch(InvalidCastException ex)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
                 }
            }
        }

        //-----------------------------------------------------------------
        /// <summary>
        /// Property Allow_Nulls
        /// </summary>
        //-----------------------------------------------------------------
        public System.Boolean Allow_Nulls
        {
            get
            {
                // This getter alone has no try block, so a DBNull Allow_Nulls escapes as a plain
                // InvalidCastException. It is also the one column left out of the null checks
                // below.
                return (System.Boolean)this.DataRecord.GetValue(m_Allow_NullsOrdinal);
            }
        }

        //-----------------------------------------------------------------
        /// <summary>
        /// Property Default_Value
        /// </summary>
        //-----------------------------------------------------------------
        public System.String Default_Value
        {
            get
            {
                try
                {
                    // A DBNull Default_Value throws here; it is not turned into null or an empty
                    // string. Code that treats an absent value as text must call
                    // IsDefault_ValueNull first.
                    return (System.String)this.DataRecord.GetValue(m_Default_ValueOrdinal);
                }
                catch(InvalidCastException ex)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
                 }
            }
        }

        //-----------------------------------------------------------------
        /// <summary>
        /// Property Default_Object
        /// </summary>
        //-----------------------------------------------------------------
        public System.Int32 Default_Object
        {
            get
            {
                try
                {
                    // Default_Object is typed Int32, not String, so the column must arrive boxed
                    // as Int32. A DBNull lands in the catch.
                    return (System.Int32)this.DataRecord.GetValue(m_Default_ObjectOrdinal);
                }
                catch(InvalidCastException ex)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
                 }
            }
        }

        //-----------------------------------------------------------------
        /// <summary>
        /// Property Default_Owner
        /// </summary>
        //-----------------------------------------------------------------
        public System.String Default_Owner
        {
            get
            {
                try
                {
                    // Default_Owner is read independently of Default_Value and Default_Object.
                    // Each can be DBNull on its own, and each getter throws only for its own
                    // column.
                    return (System.String)this.DataRecord.GetValue(m_Default_OwnerOrdinal);
                }
                catch(InvalidCastException ex)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
                 }
            }
        }

        //-----------------------------------------------------------------
        /// <summary>
        /// Property Rule
        /// </summary>
        //-----------------------------------------------------------------
        public System.String Rule
        {
            get
            {
                try
                {
                    return (System.String)this.DataRecord.GetValue(m_RuleOrdinal);
                }
                catch(InvalidCastException ex)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
                 }
            }
        }

        //-----------------------------------------------------------------
        /// <summary>
        /// Property Rule_Owner
        /// </summary>
        //-----------------------------------------------------------------
        public System.String Rule_Owner
        {
            get
            {
                try
                {
                    // Rule_Owner follows the String pattern: DBNull reaches the catch below rather
                    // than returning null.
                    return (System.String)this.DataRecord.GetValue(m_Rule_OwnerOrdinal);
                }
                catch(InvalidCastException ex)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
                 }
            }
        }

        //-----------------------------------------------------------------
        /// <summary>
        /// Property Identity
        /// </summary>
        //-----------------------------------------------------------------
        public System.Int32 Identity
        {
            get
            {
                try
                {
                    // Identity is exposed as Int32 rather than Boolean, so the caller gets
                    // whatever integer the source returns and must test IsIdentityNull before
                    // reading.
                    return (System.Int32)this.DataRecord.GetValue(m_IdentityOrdinal);
                }
                catch(InvalidCastException ex)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
                 }
            }
        }

        //-----------------------------------------------------------------
        /// <summary>
        /// Property Identity_Seed
        /// </summary>
        //-----------------------------------------------------------------
        public System.Int32 Identity_Seed
        {
            get
            {
                try
                {
                    // Identity_Seed unboxes to Int32 only. A seed boxed as a wider type such as
                    // Int64 or Decimal would fail the cast even if its value fits.
                    return (System.Int32)this.DataRecord.GetValue(m_Identity_SeedOrdinal);
                }
                catch(InvalidCastException ex)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
                 }
            }
        }

        //-----------------------------------------------------------------
        /// <summary>
        /// Property Identity_Increment
        /// </summary>
        //-----------------------------------------------------------------
        public System.Int32 Identity_Increment
        {
            get
            {
                try
                {
                    // Unboxed as Int32 like Identity_Seed. A DBNull increment throws here even
                    // when the seed on the same row is readable.
                    return (System.Int32)this.DataRecord.GetValue(m_Identity_IncrementOrdinal);
                }
                catch(InvalidCastException ex)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
                 }
            }
        }

        //-----------------------------------------------------------------
        /// <summary>
        /// Property Is_RowGUID
        /// </summary>
        //-----------------------------------------------------------------
        public System.Int32 Is_RowGUID
        {
            get
            {
                try
                {
                    // Is_RowGUID is likewise an Int32 getter, so the value must come back boxed as
                    // Int32; a boxed Boolean, for example, would fail this cast.
                    return (System.Int32)this.DataRecord.GetValue(m_Is_RowGUIDOrdinal);
                }
                catch(InvalidCastException ex)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
                 }
            }
        }

        //-----------------------------------------------------------------
        /// <summary>
        /// Property Formula
        /// </summary>
        //-----------------------------------------------------------------
        public System.String Formula
        {
            get
            {
                try
                {
                    // Formula, Collation and Description are String getters that throw on DBNull.
                    // An empty string in the data is returned as it is, since only DBNull fails
                    // the cast.
                    return (System.String)this.DataRecord.GetValue(m_FormulaOrdinal);
                }
                catch(InvalidCastException ex)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
                 }
            }
        }

        //-----------------------------------------------------------------
        /// <summary>
        /// Property Collation
        /// </summary>
        //-----------------------------------------------------------------
        public System.String Collation
        {
            get
            {
                try
                {
                    return (System.String)this.DataRecord.GetValue(m_CollationOrdinal);
                }
                catch(InvalidCastException ex)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
                 }
            }
        }

        //-----------------------------------------------------------------
        /// <summary>
        /// Property Description
        /// </summary>
        //-----------------------------------------------------------------
        public System.String Description
        {
            get
            {
                try
                {
                    return (System.String)this.DataRecord.GetValue(m_DescriptionOrdinal);
                }
                catch(InvalidCastException ex)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
                 }
            }
        }

        //-----------------------------------------------------------------
        /// <summary>
        /// Property Order
        /// </summary>
        //-----------------------------------------------------------------
        public System.Int32 Order
        {
            get
            {
                try
                {
                    // Order is the last column. Like the others it throws StrongTypingException on
                    // DBNull and should be guarded with IsOrderNull.
                    return (System.Int32)this.DataRecord.GetValue(m_OrderOrdinal);
                }
                catch(InvalidCastException ex)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
                 }
            }
        }


        #endregion

        #region SetColumnOrdinals 

        /// <summary>
        /// Each GetOrdinal call looks a name up in the open reader and returns its zero-based
        /// position; for example, if Name is the fourth column returned, m_NameOrdinal becomes 3.
        /// The order of these lines does not matter, but any of the 23 names absent from the result
        /// set makes the call throw and aborts the mapping. The source that was queried therefore
        /// has to return every one of these columns.
        /// </summary>
        protected override void SetColumnOrdinals()
        {
            m_ObjectOwnerOrdinal = this.DataReader.GetOrdinal("ObjectOwner");
            m_ObjectNameOrdinal = this.DataReader.GetOrdinal("ObjectName");
            m_ObjectTypeOrdinal = this.DataReader.GetOrdinal("ObjectType");
            m_NameOrdinal = this.DataReader.GetOrdinal("Name");
            m_KeyOrdinal = this.DataReader.GetOrdinal("Key");
            m_DatatypeOrdinal = this.DataReader.GetOrdinal("Datatype");
            m_LengthOrdinal = this.DataReader.GetOrdinal("Length");
            m_PrecisionOrdinal = this.DataReader.GetOrdinal("Precision");
            m_ScaleOrdinal = this.DataReader.GetOrdinal("Scale");
            m_Allow_NullsOrdinal = this.DataReader.GetOrdinal("Allow_Nulls");
            m_Default_ValueOrdinal = this.DataReader.GetOrdinal("Default_Value");
            m_Default_ObjectOrdinal = this.DataReader.GetOrdinal("Default_Object");
            m_Default_OwnerOrdinal = this.DataReader.GetOrdinal("Default_Owner");
            m_RuleOrdinal = this.DataReader.GetOrdinal("Rule");
            m_Rule_OwnerOrdinal = this.DataReader.GetOrdinal("Rule_Owner");
            m_IdentityOrdinal = this.DataReader.GetOrdinal("Identity");
            m_Identity_SeedOrdinal = this.DataReader.GetOrdinal("Identity_Seed");
            m_Identity_IncrementOrdinal = this.DataReader.GetOrdinal("Identity_Increment");
            m_Is_RowGUIDOrdinal = this.DataReader.GetOrdinal("Is_RowGUID");
            m_FormulaOrdinal = this.DataReader.GetOrdinal("Formula");
            m_CollationOrdinal = this.DataReader.GetOrdinal("Collation");
            m_DescriptionOrdinal = this.DataReader.GetOrdinal("Description");
            m_OrderOrdinal = this.DataReader.GetOrdinal("Order");
        }

        #endregion

        #region DataAccess Methods

        public bool SelectAll() 
        {
            DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
            // A new StoredProcedure command on the shared Connection; assigning it drops the
            // reference to any command from an earlier select.
            this.CommandSelect = factory.CreateCommand(this.Connection, System.Data.CommandType.StoredProcedure);
            this.CommandSelect.CommandText = "gp_qryScriptRuleTableMissingStandardColumns_SelectAll";

            return this.OpenReader();
        }

        /// <summary>
        /// Builds SQL text from the caller's Query instead of calling the stored procedure, so what
        /// is selected depends entirely on that object.
        /// </summary>
        public bool SelectByQuery(Query queryDefinition)
        {
            DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
            // The Text command type is what lets BuildCommand supply SQL text instead of a
            // procedure name.
            this.CommandSelect = factory.CreateCommand(this.Connection, System.Data.CommandType.Text);

            // The view name is applied only when TableName is the empty string, and it is written
            // back into the caller's Query. A null TableName or a null queryDefinition throws
            // NullReferenceException on this line.
            if (queryDefinition.TableName.Length == 0)
            {
                queryDefinition.TableName = "viewqryScriptRuleTableMissingStandardColumns";
            }
            // Must come after the default, so the command is built against the view when no table
            // was named.
            queryDefinition.BuildCommand(this.CommandSelect);

            return this.OpenReader();
        }
        #endregion

        #region Null Checking
        //-----------------------------------------------------------------
        /// <summary>
        /// Used to determine if current column value is DBNull
        /// </summary>
        //-----------------------------------------------------------------
        public bool IsObjectOwnerNull()
        {
            // Tests DBNull at the cached ordinal without casting, so it never throws the getter's
            // StrongTypingException and can guard the ObjectOwner read.
            return this.DataRecord.IsDBNull(m_ObjectOwnerOrdinal);
        }
        //-----------------------------------------------------------------
        /// <summary>
        /// Used to determine if current column value is DBNull
        /// </summary>
        //-----------------------------------------------------------------
        public bool IsObjectNameNull()
        {
            // Guard for the ObjectName getter, using the same cached position and no cast.
            return this.DataRecord.IsDBNull(m_ObjectNameOrdinal);
        }
        //-----------------------------------------------------------------
        /// <summary>
        /// Used to determine if current column value is DBNull
        /// </summary>
        //-----------------------------------------------------------------
        public bool IsObjectTypeNull()
        {
            return this.DataRecord.IsDBNull(m_ObjectTypeOrdinal);
        }
        //-----------------------------------------------------------------
        /// <summary>
        /// Used to determine if current column value is DBNull
        /// </summary>
        //-----------------------------------------------------------------
        public bool IsNameNull()
        {
            return this.DataRecord.IsDBNull(m_NameOrdinal);
        }
        //-----------------------------------------------------------------
        /// <summary>
        /// Used to determine if current column value is DBNull
        /// </summary>
        //-----------------------------------------------------------------
        public bool IsKeyNull()
        {
            // Key, Length, Precision, Scale and the other Int32 columns each have a check like
            // this. Reading the getter only when it returns false avoids the exception.
            return this.DataRecord.IsDBNull(m_KeyOrdinal);
        }
        //-----------------------------------------------------------------
        /// <summary>
        /// Used to determine if current column value is DBNull
        /// </summary>
        //-----------------------------------------------------------------
        public bool IsDatatypeNull()
        {
            // Datatype is a String column; true here means the Datatype getter would throw.
            return this.DataRecord.IsDBNull(m_DatatypeOrdinal);
        }
        //-----------------------------------------------------------------
        /// <summary>
        /// Used to determine if current column value is DBNull
        /// </summary>
        //-----------------------------------------------------------------
        public bool IsLengthNull()
        {
            // A true result means the Length getter would throw rather than return 0.
            return this.DataRecord.IsDBNull(m_LengthOrdinal);
        }
        //-----------------------------------------------------------------
        /// <summary>
        /// Used to determine if current column value is DBNull
        /// </summary>
        //-----------------------------------------------------------------
        public bool IsPrecisionNull()
        {
            return this.DataRecord.IsDBNull(m_PrecisionOrdinal);
        }
        //-----------------------------------------------------------------
        /// <summary>
        /// Used to determine if current column value is DBNull
        /// </summary>
        //-----------------------------------------------------------------
        public bool IsScaleNull()
        {
            return this.DataRecord.IsDBNull(m_ScaleOrdinal);
        }
        //-----------------------------------------------------------------
        /// <summary>
        /// Used to determine if current column value is DBNull
        /// </summary>
        //-----------------------------------------------------------------
        public bool IsDefault_ValueNull()
        {
            // Returns true exactly when the Default_Value getter would throw for DBNull.
            return this.DataRecord.IsDBNull(m_Default_ValueOrdinal);
        }
        //-----------------------------------------------------------------
        /// <summary>
        /// Used to determine if current column value is DBNull
        /// </summary>
        //-----------------------------------------------------------------
        public bool IsDefault_ObjectNull()
        {
            // Guards Default_Object, whose getter expects an Int32 and throws on DBNull.
            return this.DataRecord.IsDBNull(m_Default_ObjectOrdinal);
        }
        //-----------------------------------------------------------------
        /// <summary>
        /// Used to determine if current column value is DBNull
        /// </summary>
        //-----------------------------------------------------------------
        public bool IsDefault_OwnerNull()
        {
            return this.DataRecord.IsDBNull(m_Default_OwnerOrdinal);
        }
        //-----------------------------------------------------------------
        /// <summary>
        /// Used to determine if current column value is DBNull
        /// </summary>
        //-----------------------------------------------------------------
        public bool IsRuleNull()
        {
            // Rule and Rule_Owner have separate checks, so test the one about to be read.
            return this.DataRecord.IsDBNull(m_RuleOrdinal);
        }
        //-----------------------------------------------------------------
        /// <summary>
        /// Used to determine if current column value is DBNull
        /// </summary>
        //-----------------------------------------------------------------
        public bool IsRule_OwnerNull()
        {
            return this.DataRecord.IsDBNull(m_Rule_OwnerOrdinal);
        }
        //-----------------------------------------------------------------
        /// <summary>
        /// Used to determine if current column value is DBNull
        /// </summary>
        //-----------------------------------------------------------------
        public bool IsIdentityNull()
        {
            // Identity is an Int32 getter, so this is the only way to tell DBNull from a real
            // value without an exception.
            return this.DataRecord.IsDBNull(m_IdentityOrdinal);
        }
        //-----------------------------------------------------------------
        /// <summary>
        /// Used to determine if current column value is DBNull
        /// </summary>
        //-----------------------------------------------------------------
        public bool IsIdentity_SeedNull()
        {
            // Identity_Seed and Identity_Increment are checked separately, so a row may have one
            // null and the other set; test each before reading it.
            return this.DataRecord.IsDBNull(m_Identity_SeedOrdinal);
        }
        //-----------------------------------------------------------------
        /// <summary>
        /// Used to determine if current column value is DBNull
        /// </summary>
        //-----------------------------------------------------------------
        public bool IsIdentity_IncrementNull()
        {
            return this.DataRecord.IsDBNull(m_Identity_IncrementOrdinal);
        }
        //-----------------------------------------------------------------
        /// <summary>
        /// Used to determine if current column value is DBNull
        /// </summary>
        //-----------------------------------------------------------------
        public bool IsIs_RowGUIDNull()
        {
            // Checks Is_RowGUID for DBNull before the Int32 getter is used.
            return this.DataRecord.IsDBNull(m_Is_RowGUIDOrdinal);
        }
        //-----------------------------------------------------------------
        /// <summary>
        /// Used to determine if current column value is DBNull
        /// </summary>
        //-----------------------------------------------------------------
        public bool IsFormulaNull()
        {
            // A false result does not mean the Formula text is non-empty, only that it is not
            // DBNull.
            return this.DataRecord.IsDBNull(m_FormulaOrdinal);
        }
        //-----------------------------------------------------------------
        /// <summary>
        /// Used to determine if current column value is DBNull
        /// </summary>
        //-----------------------------------------------------------------
        public bool IsCollationNull()
        {
            return this.DataRecord.IsDBNull(m_CollationOrdinal);
        }
        //-----------------------------------------------------------------
        /// <summary>
        /// Used to determine if current column value is DBNull
        /// </summary>
        //-----------------------------------------------------------------
        public bool IsDescriptionNull()
        {
            return this.DataRecord.IsDBNull(m_DescriptionOrdinal);
        }
        //-----------------------------------------------------------------
        /// <summary>
        /// Used to determine if current column value is DBNull
        /// </summary>
        //-----------------------------------------------------------------
        public bool IsOrderNull()
        {
            // This is the last of 22 null checks for the 23 columns; Allow_Nulls has none. From
            // outside the class, a DBNull there shows up only as the getter's
            // InvalidCastException.
            return this.DataRecord.IsDBNull(m_OrderOrdinal);
        }

        #endregion

    }
}

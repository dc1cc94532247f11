/*
 * Wraps a result set of relation and column schema rows in typed properties, one per column. A
 * caller constructs the reader, which takes a connection from the common factory. It then calls
 * SelectAll to run a fixed stored procedure, or SelectByQuery to run a command built from a Query.
 * Both hand the prepared command to the inherited OpenReader and return its result.
 * SetColumnOrdinals turns each column name into an index once, and every property and Is...Null
 * helper reads the record through those stored indexes. String and Int32 columns rewrap a DBNull
 * cast failure as StrongTypingException; Boolean columns do not.
 */
using System;
using System.Data;

using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;

using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.DataAccess;
using CYVETO.SQLAuditor.RAD.DataAccess.Readers;


namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
   /// <summary>
   /// Holds all column mapping, query entry points and null checks; the derived reader in the
   /// Readers namespace only forwards its constructor to this class.
   /// </summary>
   public class qrySchemaRelationColumnListReferencedDataReaderBase : StronglyTypedDataReader
   {
      // ===============================================================
      //  # constructors
      // ===============================================================

      public qrySchemaRelationColumnListReferencedDataReaderBase() : base()
      {
         // A factory from CommonFactory supplies the connection; each Select method makes the same
         // factory call again to build its command against this Connection.
         DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();
         // Connection is set once per reader instance, and every command the Select methods create
         // is bound to it, so SelectAll and SelectByQuery both run on this one connection.
         Connection = dataObjectFactory.CreateConnection();
      }

      // ===============================================================
      //  # protected fields
      // ===============================================================

      protected int m_RelationNameOrdinal;
      /// <summary>
      /// These ordinals hold column positions filled in by SetColumnOrdinals; until it runs they
      /// keep the int default of 0, so every property would read the first column.
      /// </summary>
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

      // ===============================================================
      //  # public properties
      // ===============================================================


      public String RelationName
      {
         // Reads the current record by its cached ordinal; the value comes back as object, so the
         // cast below is where a DBNull value is caught.
         get
         {
            try
            {
               // Casting DBNull.Value to String throws InvalidCastException; a caller that expects
               // nulls should test IsRelationNameNull first rather than rely on the exception.
               return (String)DataRecord[m_RelationNameOrdinal];
            }
            catch (InvalidCastException e)
            {
               // Rewraps the cast failure as StrongTypingException and keeps the original as the
               // inner exception; every String and Int32 property in this class repeats this
               // pattern.
               throw new StrongTypingException("Cannot get value because it is DBNull.", e);
            }
         }
      }
      

      public String ReferencedTableOwner
      {
         get
         {
            try
            {
               return (String)DataRecord[m_ReferencedTableOwnerOrdinal];
            }
            catch (InvalidCastException e)
            {
               throw new StrongTypingException("Cannot get value because it is DBNull.", e);
            }
         }
      }
      

      public String ReferencedTableName
      {
         get
         {
            try
            {
               return (String)DataRecord[m_ReferencedTableNameOrdinal];
            }
            catch (InvalidCastException e)
            {
               throw new StrongTypingException("Cannot get value because it is DBNull.", e);
            }
         }
      }
      

      public String ReferencedColumn
      {
         get
         {
            try
            {
               return (String)DataRecord[m_ReferencedColumnOrdinal];
            }
            catch (InvalidCastException e)
            {
               throw new StrongTypingException("Cannot get value because it is DBNull.", e);
            }
         }
      }
      

      public String ReferencedKey
      {
         get
         {
            try
            {
               return (String)DataRecord[m_ReferencedKeyOrdinal];
            }
            catch (InvalidCastException e)
            {
               throw new StrongTypingException("Cannot get value because it is DBNull.", e);
            }
         }
      }
      

      public Int32 Order
      {
         get
         {
            try
            {
               // (Int32) here is an unbox, which succeeds only when the stored value is a boxed
               // Int32, so the query must return this column as int; a DBNull value fails and is
               // rethrown below.
               return (Int32)DataRecord[m_OrderOrdinal];
            }
            catch (InvalidCastException e)
            {
               throw new StrongTypingException("Cannot get value because it is DBNull.", e);
            }
         }
      }
      

      public Int32 FillFactor
      {
         get
         {
            try
            {
               return (Int32)DataRecord[m_FillFactorOrdinal];
            }
            catch (InvalidCastException e)
            {
               throw new StrongTypingException("Cannot get value because it is DBNull.", e);
            }
         }
      }
      

      public Boolean Checked
      {
         get
         {
            // Unlike the String and Int32 properties, Boolean getters have no catch and no
            // matching Is...Null helper, so a DBNull here reaches the caller as a plain
            // InvalidCastException.
            return (Boolean)DataRecord[m_CheckedOrdinal];
         }
      }
      

      public Boolean Clustered
      {
         get
         {
            return (Boolean)DataRecord[m_ClusteredOrdinal];
         }
      }
      

      public Boolean ExcludeReplication
      {
         get
         {
            return (Boolean)DataRecord[m_ExcludeReplicationOrdinal];
         }
      }
      

      public Boolean IsUpdateCascade
      {
         get
         {
            return (Boolean)DataRecord[m_IsUpdateCascadeOrdinal];
         }
      }
      

      public Boolean IsDeleteCascade
      {
         get
         {
            return (Boolean)DataRecord[m_IsDeleteCascadeOrdinal];
         }
      }
      

      public String ObjectOwner
      {
         get
         {
            try
            {
               return (String)DataRecord[m_ObjectOwnerOrdinal];
            }
            catch (InvalidCastException e)
            {
               throw new StrongTypingException("Cannot get value because it is DBNull.", e);
            }
         }
      }
      

      public String ObjectName
      {
         get
         {
            try
            {
               return (String)DataRecord[m_ObjectNameOrdinal];
            }
            catch (InvalidCastException e)
            {
               throw new StrongTypingException("Cannot get value because it is DBNull.", e);
            }
         }
      }
      

      public String Name
      {
         get
         {
            try
            {
               return (String)DataRecord[m_NameOrdinal];
            }
            catch (InvalidCastException e)
            {
               throw new StrongTypingException("Cannot get value because it is DBNull.", e);
            }
         }
      }
      

      public String ObjectType
      {
         get
         {
            try
            {
               return (String)DataRecord[m_ObjectTypeOrdinal];
            }
            catch (InvalidCastException e)
            {
               throw new StrongTypingException("Cannot get value because it is DBNull.", e);
            }
         }
      }
      

      public Boolean Key
      {
         get
         {
            // Same unguarded Boolean read as Checked; a DBNull value throws InvalidCastException
            // with no StrongTypingException around it.
            return (Boolean)DataRecord[m_KeyOrdinal];
         }
      }
      

      public String Datatype
      {
         get
         {
            try
            {
               return (String)DataRecord[m_DatatypeOrdinal];
            }
            catch (InvalidCastException e)
            {
               throw new StrongTypingException("Cannot get value because it is DBNull.", e);
            }
         }
      }
      

      public Int32 Length
      {
         get
         {
            try
            {
               return (Int32)DataRecord[m_LengthOrdinal];
            }
            catch (InvalidCastException e)
            {
               throw new StrongTypingException("Cannot get value because it is DBNull.", e);
            }
         }
      }
      

      public Int32 Precision
      {
         get
         {
            try
            {
               return (Int32)DataRecord[m_PrecisionOrdinal];
            }
            catch (InvalidCastException e)
            {
               throw new StrongTypingException("Cannot get value because it is DBNull.", e);
            }
         }
      }
      

      public Int32 Scale
      {
         get
         {
            try
            {
               return (Int32)DataRecord[m_ScaleOrdinal];
            }
            catch (InvalidCastException e)
            {
               throw new StrongTypingException("Cannot get value because it is DBNull.", e);
            }
         }
      }
      

      public Boolean Allow_Nulls
      {
         get
         {
            return (Boolean)DataRecord[m_Allow_NullsOrdinal];
         }
      }
      

      public Boolean Default_Object
      {
         get
         {
            // Default_Object is a Boolean flag, while Default_Value and Default_Owner are Strings
            // with null helpers; only those two can be tested for DBNull before they are read.
            return (Boolean)DataRecord[m_Default_ObjectOrdinal];
         }
      }
      

      public String Default_Value
      {
         get
         {
            try
            {
               return (String)DataRecord[m_Default_ValueOrdinal];
            }
            catch (InvalidCastException e)
            {
               throw new StrongTypingException("Cannot get value because it is DBNull.", e);
            }
         }
      }
      

      public String Default_Owner
      {
         get
         {
            try
            {
               return (String)DataRecord[m_Default_OwnerOrdinal];
            }
            catch (InvalidCastException e)
            {
               throw new StrongTypingException("Cannot get value because it is DBNull.", e);
            }
         }
      }
      

      public String Rule
      {
         get
         {
            try
            {
               return (String)DataRecord[m_RuleOrdinal];
            }
            catch (InvalidCastException e)
            {
               throw new StrongTypingException("Cannot get value because it is DBNull.", e);
            }
         }
      }
      

      public String Rule_Owner
      {
         get
         {
            try
            {
               return (String)DataRecord[m_Rule_OwnerOrdinal];
            }
            catch (InvalidCastException e)
            {
               throw new StrongTypingException("Cannot get value because it is DBNull.", e);
            }
         }
      }
      

      public Boolean Identity
      {
         get
         {
            return (Boolean)DataRecord[m_IdentityOrdinal];
         }
      }
      

      public Int32 Identity_Seed
      {
         get
         {
            try
            {
               // Seed and increment have null helpers while the Identity flag does not, so check
               // IsIdentity_SeedNull before reading this value.
               return (Int32)DataRecord[m_Identity_SeedOrdinal];
            }
            catch (InvalidCastException e)
            {
               throw new StrongTypingException("Cannot get value because it is DBNull.", e);
            }
         }
      }
      

      public Int32 Identity_Increment
      {
         get
         {
            try
            {
               return (Int32)DataRecord[m_Identity_IncrementOrdinal];
            }
            catch (InvalidCastException e)
            {
               throw new StrongTypingException("Cannot get value because it is DBNull.", e);
            }
         }
      }
      

      public Boolean Is_RowGUID
      {
         get
         {
            return (Boolean)DataRecord[m_Is_RowGUIDOrdinal];
         }
      }
      

      public String Formula
      {
         get
         {
            try
            {
               return (String)DataRecord[m_FormulaOrdinal];
            }
            catch (InvalidCastException e)
            {
               throw new StrongTypingException("Cannot get value because it is DBNull.", e);
            }
         }
      }
      

      public String Collation
      {
         get
         {
            try
            {
               return (String)DataRecord[m_CollationOrdinal];
            }
            catch (InvalidCastException e)
            {
               throw new StrongTypingException("Cannot get value because it is DBNull.", e);
            }
         }
      }
      

      public String Description
      {
         get
         {
            try
            {
               return (String)DataRecord[m_DescriptionOrdinal];
            }
            catch (InvalidCastException e)
            {
               throw new StrongTypingException("Cannot get value because it is DBNull.", e);
            }
         }
      }

      // ===============================================================
      //  # IDataReader Specific Constructs
      // ===============================================================

      protected override void SetColumnOrdinals()
      {
         // set ordinals
               
         m_RelationNameOrdinal = DataReader.GetOrdinal("RelationName");

         // GetOrdinal throws IndexOutOfRangeException when a name is absent from the result set,
         // so every one of these names must appear in what the procedure or query returns. Looking
         // columns up by name lets the column order vary.
         m_ReferencedTableOwnerOrdinal = DataReader.GetOrdinal("ReferencedTableOwner");

         m_ReferencedTableNameOrdinal = DataReader.GetOrdinal("ReferencedTableName");

         m_ReferencedColumnOrdinal = DataReader.GetOrdinal("ReferencedColumn");

         m_ReferencedKeyOrdinal = DataReader.GetOrdinal("ReferencedKey");

         // Column names that are SQL keywords, such as Order, Key, Rule and Identity, need quoting
         // only in the SQL that produces them; here they are plain strings matched by GetOrdinal.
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

         // This is the last lookup. Adding a column takes a field, a property, an optional
         // Is...Null helper and a GetOrdinal line here; without that line the property reads
         // ordinal 0.
         m_DescriptionOrdinal = DataReader.GetOrdinal("Description");
      }

      // ===============================================================
      //  # stored procedure bindings
      // ===============================================================

      public Boolean SelectAll()
      {
         // Each call builds a new command and assigns it to CommandSelect, replacing any command
         // set by an earlier call.
         DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();
         // The StoredProcedure command type makes CommandText below a procedure name rather than
         // SQL text.
         CommandSelect = dataObjectFactory.CreateCommand(Connection, CommandType.StoredProcedure);
         // No parameters are added, so the procedure is called with none.
         CommandSelect.CommandText = "gp_qrySchemaRelationColumnListReferenced_SelectAll";

         // The Boolean comes straight from the inherited OpenReader, and its meaning is defined
         // there.
         return OpenReader();
      }

      /// <summary>
      /// Runs a command built from a Query object instead of the stored procedure. queryDefinition
      /// must not be null and its TableName must not be null, because TableName.Length is read with
      /// no guard.
      /// </summary>
      public Boolean SelectByQuery(Query queryDefinition)
      {
         DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();
         // Text command type, since the command content comes from the Query rather than from a
         // procedure name.
         CommandSelect = dataObjectFactory.CreateCommand(Connection, CommandType.Text);

         // if they failed to define a table, give them our 'preferred'.
         if (queryDefinition.TableName.Length == 0)
         {
            // This writes to the caller's Query object, so the default view name stays on it after
            // the call, and a reused Query keeps targeting this view.
            queryDefinition.TableName = "viewqrySchemaRelationColumnListReferenced";
         }

         // Runs after the default is applied, so the command is built with a table name in place.
         queryDefinition.BuildCommand(CommandSelect);

         // Same OpenReader path as SelectAll, so both entry points finish the same way.
         return OpenReader();
      }

      // ===============================================================
      //  # helper methods
      // ===============================================================

      public Boolean IsRelationNameNull()
      {
         // Tests for DBNull on the record without casting, so a caller can skip RelationName
         // instead of catching StrongTypingException; these helpers exist only for String and
         // Int32 columns.
         return DataRecord.IsDBNull(m_RelationNameOrdinal);
      }

      public Boolean IsReferencedTableOwnerNull()
      {
         return DataRecord.IsDBNull(m_ReferencedTableOwnerOrdinal);
      }

      public Boolean IsReferencedTableNameNull()
      {
         return DataRecord.IsDBNull(m_ReferencedTableNameOrdinal);
      }

      public Boolean IsReferencedColumnNull()
      {
         return DataRecord.IsDBNull(m_ReferencedColumnOrdinal);
      }

      public Boolean IsReferencedKeyNull()
      {
         return DataRecord.IsDBNull(m_ReferencedKeyOrdinal);
      }

      public Boolean IsOrderNull()
      {
         // For an Int32 column this test is the only way to tell DBNull from a real value before
         // the unbox in Order throws.
         return DataRecord.IsDBNull(m_OrderOrdinal);
      }

      public Boolean IsFillFactorNull()
      {
         return DataRecord.IsDBNull(m_FillFactorOrdinal);
      }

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
         // Like the other helpers it uses the ordinal set by SetColumnOrdinals, so it checks
         // column 0 if that method has not run.
         return DataRecord.IsDBNull(m_DescriptionOrdinal);
      }

   }
}

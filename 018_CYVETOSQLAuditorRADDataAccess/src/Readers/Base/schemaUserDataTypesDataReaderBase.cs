using System;
using System.Data;
using System.Data.OleDb;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	/// <summary>
	/// This is the Strongly typed Base class.  
	/// It uses a DataReader to gather the data.
	/// DataReaders are notorious for having Overhead and number based column access. 
	/// By Inheriting from StronglyTypedDataReader we eliminate overhead of exception handling and the fragile Column numbering by using Ordinals cached on first use.
	/// </summary>
	public class schemaUserDataTypesDataReaderBase : StronglyTypedDataReader
	{
		protected int m_OwnerOrdinal;
		protected int m_NameOrdinal;
		protected int m_AllowNullsOrdinal;
		protected int m_AllowIdentityOrdinal;
		protected int m_BaseTypeOrdinal;
		protected int m_LengthOrdinal;
		protected int m_NumericPrecisionOrdinal;
		protected int m_NumericScaleOrdinal;
		protected int m_RuleOrdinal;
		protected int m_RuleOwnerOrdinal;
		protected int m_DefaultOrdinal;
		protected int m_DefaultOwnerOrdinal;
		protected int m_SQLScriptOrdinal;
		
		public schemaUserDataTypesDataReaderBase () : base()
		{
			global::RAD.AppFramework.Data.DatabaseAccessObjectFactory DataFactory = CommonFactory.CreateDataObjectFactory();
			// Each instance opens through its own connection created by the common factory.
			Connection = DataFactory.CreateConnection();
		}
		/// <summary>
		/// Returns System.String found in the Owner Column, throws an System.Data.StrongTypingException if the value is DBNull.
		/// </summary>
		public string Owner
		{
			get
			{
				try
				{
					return (System.String)DataRecord[m_OwnerOrdinal];
				}
				catch(InvalidCastException e)
				{
					// There are several reasons this can fail, but the primary one would be that the value was DBNull.
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
		
		/// <summary>
		/// Returns System.String found in the Name Column, throws an System.Data.StrongTypingException if the value is DBNull.
		/// </summary>
		public string Name
		{
			get
			{
				try
				{
					return (System.String)DataRecord[m_NameOrdinal];
				}
				catch(InvalidCastException e)
				{
					// There are several reasons this can fail, but the primary one would be that the value was DBNull.
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
		
		/// <summary>
		/// Returns System.Boolean found in the AllowNulls Column. 
		/// </summary>
		public bool AllowNulls
		{
			// This getter has no try/catch. A DBNull AllowNulls raises a raw InvalidCastException
			// rather than StrongTypingException, and there is no IsAllowNullsNull check.
			get
			{
				// The boxed value must be exactly Boolean. A bit column that comes back as a
				// different type fails this cast.
				return (System.Boolean)DataRecord[m_AllowNullsOrdinal];
			}
		}
		
		/// <summary>
		/// Returns System.Boolean found in the AllowIdentity Column. 
		/// </summary>
		public bool AllowIdentity
		{
			// AllowIdentity behaves like AllowNulls. DBNull surfaces as InvalidCastException, and
			// there is no matching null check.
			get
			{
				return (System.Boolean)DataRecord[m_AllowIdentityOrdinal];
			}
		}
		
		/// <summary>
		/// Returns System.String found in the BaseType Column, throws an System.Data.StrongTypingException if the value is DBNull.
		/// </summary>
		public string BaseType
		{
			get
			{
				try
				{
					return (System.String)DataRecord[m_BaseTypeOrdinal];
				}
				catch(InvalidCastException e)
				{
					// There are several reasons this can fail, but the primary one would be that the value was DBNull.
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
		
		/// <summary>
		/// Returns System.Int32 found in the Length Column, throws an System.Data.StrongTypingException if the value is DBNull.
		/// </summary>
		public int Length
		{
			get
			{
				// Unboxing needs an exact Int32. A smallint or tinyint value would also throw and
				// be reported with the "DBNull" message.
				try
				{
					return (System.Int32)DataRecord[m_LengthOrdinal];
				}
				catch(InvalidCastException e)
				{
					// There are several reasons this can fail, but the primary one would be that the value was DBNull.
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
		
		/// <summary>
		/// Returns System.Int32 found in the NumericPrecision Column, throws an System.Data.StrongTypingException if the value is DBNull.
		/// </summary>
		public int NumericPrecision
		{
			get
			{
				// NumericPrecision has the same exact-type rule as Length. Check
				// IsNumericPrecisionNull first for types where it does not apply.
				try
				{
					return (System.Int32)DataRecord[m_NumericPrecisionOrdinal];
				}
				catch(InvalidCastException e)
				{
					// There are several reasons this can fail, but the primary one would be that the value was DBNull.
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
		
		/// <summary>
		/// Returns System.Int32 found in the NumericScale Column, throws an System.Data.StrongTypingException if the value is DBNull.
		/// </summary>
		public int NumericScale
		{
			get
			{
				// NumericScale follows the same rule. Call IsNumericScaleNull first when the
				// column may be DBNull.
				try
				{
					return (System.Int32)DataRecord[m_NumericScaleOrdinal];
				}
				catch(InvalidCastException e)
				{
					// There are several reasons this can fail, but the primary one would be that the value was DBNull.
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
		
		/// <summary>
		/// Returns System.String found in the Rule Column, throws an System.Data.StrongTypingException if the value is DBNull.
		/// </summary>
		public string Rule
		{
			get
			{
				// A type with no rule bound fails here. Check IsRuleNull, and likewise
				// IsRuleOwnerNull for the owner.
				try
				{
					return (System.String)DataRecord[m_RuleOrdinal];
				}
				catch(InvalidCastException e)
				{
					// There are several reasons this can fail, but the primary one would be that the value was DBNull.
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
		
		/// <summary>
		/// Returns System.String found in the RuleOwner Column, throws an System.Data.StrongTypingException if the value is DBNull.
		/// </summary>
		public string RuleOwner
		{
			get
			{
				try
				{
					return (System.String)DataRecord[m_RuleOwnerOrdinal];
				}
				catch(InvalidCastException e)
				{
					// There are several reasons this can fail, but the primary one would be that the value was DBNull.
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
		
		/// <summary>
		/// Returns System.String found in the Default Column, throws an System.Data.StrongTypingException if the value is DBNull.
		/// </summary>
		public string Default
		{
			get
			{
				// A type with no default bound fails here. Check IsDefaultNull and
				// IsDefaultOwnerNull first.
				try
				{
					return (System.String)DataRecord[m_DefaultOrdinal];
				}
				catch(InvalidCastException e)
				{
					// There are several reasons this can fail, but the primary one would be that the value was DBNull.
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
		
		/// <summary>
		/// Returns System.String found in the DefaultOwner Column, throws an System.Data.StrongTypingException if the value is DBNull.
		/// </summary>
		public string DefaultOwner
		{
			get
			{
				try
				{
					return (System.String)DataRecord[m_DefaultOwnerOrdinal];
				}
				catch(InvalidCastException e)
				{
					// There are several reasons this can fail, but the primary one would be that the value was DBNull.
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
		
		/// <summary>
		/// Returns System.String found in the SQLScript Column, throws an System.Data.StrongTypingException if the value is DBNull.
		/// </summary>
		public string SQLScript
		{
			get
			{
				try
				{
					return (System.String)DataRecord[m_SQLScriptOrdinal];
				}
				catch(InvalidCastException e)
				{
					// There are several reasons this can fail, but the primary one would be that the value was DBNull.
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
		
		/// <summary>
		/// Initializes the data column ordinals, by caching you will eliminate the biggest reason for DataReader's unwieldiness, the number based 
		/// column access.  Instead we access columns using the uber-efficient ordinals which are cached on first data access with Ordinals.
		/// </summary>
		protected override void SetColumnOrdinals()
		{
			// All thirteen columns must exist in any result set, including custom query results,
			// or GetOrdinal throws. Column order in the result set does not matter.
			m_OwnerOrdinal = DataReader.GetOrdinal("Owner");
			m_NameOrdinal = DataReader.GetOrdinal("Name");
			m_AllowNullsOrdinal = DataReader.GetOrdinal("AllowNulls");
			m_AllowIdentityOrdinal = DataReader.GetOrdinal("AllowIdentity");
			m_BaseTypeOrdinal = DataReader.GetOrdinal("BaseType");
			m_LengthOrdinal = DataReader.GetOrdinal("Length");
			m_NumericPrecisionOrdinal = DataReader.GetOrdinal("NumericPrecision");
			m_NumericScaleOrdinal = DataReader.GetOrdinal("NumericScale");
			m_RuleOrdinal = DataReader.GetOrdinal("Rule");
			m_RuleOwnerOrdinal = DataReader.GetOrdinal("RuleOwner");
			m_DefaultOrdinal = DataReader.GetOrdinal("Default");
			m_DefaultOwnerOrdinal = DataReader.GetOrdinal("DefaultOwner");
			m_SQLScriptOrdinal = DataReader.GetOrdinal("SQLScript");
		}
		/// <summary>
		/// Fills the Base typed DataReader with all records in the table schemaUserDataTypes.
		/// </summary>
		/// <returns>Returns the state of the reader.</returns>
		public bool SelectAll()
		{
			global::RAD.AppFramework.Data.DatabaseAccessObjectFactory DataFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = DataFactory.CreateCommand(Connection, System.Data.CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_schemaUserDataTypes_SelectAll";
			return OpenReader();
		}
		
		/// <summary>
		/// Fills the Base typed DataReader based on the supplied Query.
		/// </summary>
		/// <param name="queryDefinition">This is the Query your results should be filtered by.</param>
		/// <returns>Returns the state of the reader.</returns>
		public bool SelectByQuery(global::RAD.AppFramework.QueryObjects.Query queryDefinition)
		{
			global::RAD.AppFramework.Data.DatabaseAccessObjectFactory DataFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = DataFactory.CreateCommand(Connection, System.Data.CommandType.Text);
			// A null TableName throws here. An empty one is set on the caller's query object.
			if (queryDefinition.TableName.Length == 0)
				queryDefinition.TableName = "viewschemaUserDataTypes";
			queryDefinition.BuildCommand(CommandSelect);
			return OpenReader();
		}
		/// <summary>
		/// Fills a the Base typed DataReader with one record representing the primary key.
		/// </summary>
		/// <param name="Owner">This is a System.String field.</param>
		/// <param name="Name">This is a System.String field.</param>
		/// <returns>Returns the state of the reader.</returns>
		public bool SelectByOwnerAndName(string Owner
		, string Name)
		{
			global::RAD.AppFramework.Data.DatabaseAccessObjectFactory DataFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = DataFactory.CreateCommand(Connection, System.Data.CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_schemaUserDataTypes_SelectByOwnerAndName";
			// OLE DB binds by position, so this reader sends Owner before Name, the reverse of
			// viewschemaRules. The order must match this procedure's parameters.
			CommandSelect.Parameters.Add(DataFactory.CreateCommandParameter("@Owner", OleDbType.VarWChar, 255, Owner));
			CommandSelect.Parameters.Add(DataFactory.CreateCommandParameter("@Name", OleDbType.VarWChar, 255, Name));
			return OpenReader();
		}
		
		/// <summary>
		/// This method will check the Owner column to see if it contains a Null value.
		/// </summary>
		/// <returns>Boolean indicates if the value of Null in the Owner column.</returns>
		public bool IsOwnerNull()
		{
			// Null checks exist only for the nullable columns. The two Boolean columns have none.
			return DataRecord.IsDBNull(m_OwnerOrdinal);
		}
		
		/// <summary>
		/// This method will check the Name column to see if it contains a Null value.
		/// </summary>
		/// <returns>Boolean indicates if the value of Null in the Name column.</returns>
		public bool IsNameNull()
		{
			return DataRecord.IsDBNull(m_NameOrdinal);
		}
		
		/// <summary>
		/// This method will check the BaseType column to see if it contains a Null value.
		/// </summary>
		/// <returns>Boolean indicates if the value of Null in the BaseType column.</returns>
		public bool IsBaseTypeNull()
		{
			return DataRecord.IsDBNull(m_BaseTypeOrdinal);
		}
		
		/// <summary>
		/// This method will check the Length column to see if it contains a Null value.
		/// </summary>
		/// <returns>Boolean indicates if the value of Null in the Length column.</returns>
		public bool IsLengthNull()
		{
			return DataRecord.IsDBNull(m_LengthOrdinal);
		}
		
		/// <summary>
		/// This method will check the NumericPrecision column to see if it contains a Null value.
		/// </summary>
		/// <returns>Boolean indicates if the value of Null in the NumericPrecision column.</returns>
		public bool IsNumericPrecisionNull()
		{
			return DataRecord.IsDBNull(m_NumericPrecisionOrdinal);
		}
		
		/// <summary>
		/// This method will check the NumericScale column to see if it contains a Null value.
		/// </summary>
		/// <returns>Boolean indicates if the value of Null in the NumericScale column.</returns>
		public bool IsNumericScaleNull()
		{
			return DataRecord.IsDBNull(m_NumericScaleOrdinal);
		}
		
		/// <summary>
		/// This method will check the Rule column to see if it contains a Null value.
		/// </summary>
		/// <returns>Boolean indicates if the value of Null in the Rule column.</returns>
		public bool IsRuleNull()
		{
			return DataRecord.IsDBNull(m_RuleOrdinal);
		}
		
		/// <summary>
		/// This method will check the RuleOwner column to see if it contains a Null value.
		/// </summary>
		/// <returns>Boolean indicates if the value of Null in the RuleOwner column.</returns>
		public bool IsRuleOwnerNull()
		{
			return DataRecord.IsDBNull(m_RuleOwnerOrdinal);
		}
		
		/// <summary>
		/// This method will check the Default column to see if it contains a Null value.
		/// </summary>
		/// <returns>Boolean indicates if the value of Null in the Default column.</returns>
		public bool IsDefaultNull()
		{
			return DataRecord.IsDBNull(m_DefaultOrdinal);
		}
		
		/// <summary>
		/// This method will check the DefaultOwner column to see if it contains a Null value.
		/// </summary>
		/// <returns>Boolean indicates if the value of Null in the DefaultOwner column.</returns>
		public bool IsDefaultOwnerNull()
		{
			return DataRecord.IsDBNull(m_DefaultOwnerOrdinal);
		}
		
		/// <summary>
		/// This method will check the SQLScript column to see if it contains a Null value.
		/// </summary>
		/// <returns>Boolean indicates if the value of Null in the SQLScript column.</returns>
		public bool IsSQLScriptNull()
		{
			return DataRecord.IsDBNull(m_SQLScriptOrdinal);
		}
	}
}

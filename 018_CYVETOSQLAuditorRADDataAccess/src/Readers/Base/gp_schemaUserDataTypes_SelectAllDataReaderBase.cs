using System;
using System.Data;
using System.Data.OleDb;
using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	/// <summary>
	/// Typed reader over user-defined data type rows, with base type, size, bound rule and default,
	/// and a creation script for each.
	/// </summary>
	public class gp_schemaUserDataTypes_SelectAllDataReaderBase : StronglyTypedDataReader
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

		public gp_schemaUserDataTypes_SelectAllDataReaderBase() : base()
		{
			DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
			this.Connection = objFactory.CreateConnection();
		}

		#region Read only properties
		/// <summary>
		///   gets the Owner value 
		/// </summary>
		/// <value>The Owner value in the Data Reader</value>
		public String Owner
		{
			get 
			{ 
				try {return (String)DataRecord[m_OwnerOrdinal]; }
				catch (InvalidCastException e) { throw new StrongTypingException("Cannot get value because it is DBNull.", e); }
			}
		}
		/// <summary>
		///   gets the Name value 
		/// </summary>
		/// <value>The Name value in the Data Reader</value>
		public String Name
		{
			get 
			{ 
				try {return (String)DataRecord[m_NameOrdinal]; }
				catch (InvalidCastException e) { throw new StrongTypingException("Cannot get value because it is DBNull.", e); }
			}
		}
		/// <summary>
		///   gets the AllowNulls value 
		/// </summary>
		/// <value>The AllowNulls value in the Data Reader</value>
		public Boolean AllowNulls
		{
			// AllowNulls and AllowIdentity are cast with no DBNull guard and have no Is...Null
			// method, so the result set must never return null for them.
			get { return (Boolean)DataRecord[m_AllowNullsOrdinal]; }
		}
		/// <summary>
		///   gets the AllowIdentity value 
		/// </summary>
		/// <value>The AllowIdentity value in the Data Reader</value>
		public Boolean AllowIdentity
		{
			get { return (Boolean)DataRecord[m_AllowIdentityOrdinal]; }
		}
		/// <summary>
		///   gets the BaseType value 
		/// </summary>
		/// <value>The BaseType value in the Data Reader</value>
		public String BaseType
		{
			get 
			{ 
				try {return (String)DataRecord[m_BaseTypeOrdinal]; }
				catch (InvalidCastException e) { throw new StrongTypingException("Cannot get value because it is DBNull.", e); }
			}
		}
		/// <summary>
		///   gets the Length value 
		/// </summary>
		/// <value>The Length value in the Data Reader</value>
		public Int32 Length
		{
			get 
			{ 
				// Length, NumericPrecision and NumericScale are boxed as Int32. A column of
				// another integer type, such as smallint, fails the cast and is reported as a
				// DBNull error even when it holds a value.
				try {return (Int32)DataRecord[m_LengthOrdinal]; }
				catch (InvalidCastException e) { throw new StrongTypingException("Cannot get value because it is DBNull.", e); }
			}
		}
		/// <summary>
		///   gets the NumericPrecision value 
		/// </summary>
		/// <value>The NumericPrecision value in the Data Reader</value>
		public Int32 NumericPrecision
		{
			get 
			{ 
				try {return (Int32)DataRecord[m_NumericPrecisionOrdinal]; }
				catch (InvalidCastException e) { throw new StrongTypingException("Cannot get value because it is DBNull.", e); }
			}
		}
		/// <summary>
		///   gets the NumericScale value 
		/// </summary>
		/// <value>The NumericScale value in the Data Reader</value>
		public Int32 NumericScale
		{
			get 
			{ 
				try {return (Int32)DataRecord[m_NumericScaleOrdinal]; }
				catch (InvalidCastException e) { throw new StrongTypingException("Cannot get value because it is DBNull.", e); }
			}
		}
		/// <summary>
		///   gets the Rule value 
		/// </summary>
		/// <value>The Rule value in the Data Reader</value>
		public String Rule
		{
			get 
			{ 
				// Rule, Default and their owners are read as strings. Check the matching Is...Null
				// method first when a type has no rule or default bound.
				try {return (String)DataRecord[m_RuleOrdinal]; }
				catch (InvalidCastException e) { throw new StrongTypingException("Cannot get value because it is DBNull.", e); }
			}
		}
		/// <summary>
		///   gets the RuleOwner value 
		/// </summary>
		/// <value>The RuleOwner value in the Data Reader</value>
		public String RuleOwner
		{
			get 
			{ 
				try {return (String)DataRecord[m_RuleOwnerOrdinal]; }
				catch (InvalidCastException e) { throw new StrongTypingException("Cannot get value because it is DBNull.", e); }
			}
		}
		/// <summary>
		///   gets the Default value 
		/// </summary>
		/// <value>The Default value in the Data Reader</value>
		public String Default
		{
			get 
			{ 
				try {return (String)DataRecord[m_DefaultOrdinal]; }
				catch (InvalidCastException e) { throw new StrongTypingException("Cannot get value because it is DBNull.", e); }
			}
		}
		/// <summary>
		///   gets the DefaultOwner value 
		/// </summary>
		/// <value>The DefaultOwner value in the Data Reader</value>
		public String DefaultOwner
		{
			get 
			{ 
				try {return (String)DataRecord[m_DefaultOwnerOrdinal]; }
				catch (InvalidCastException e) { throw new StrongTypingException("Cannot get value because it is DBNull.", e); }
			}
		}
		/// <summary>
		///   gets the SQLScript value 
		/// </summary>
		/// <value>The SQLScript value in the Data Reader</value>
		public String SQLScript
		{
			get 
			{ 
				try {return (String)DataRecord[m_SQLScriptOrdinal]; }
				catch (InvalidCastException e) { throw new StrongTypingException("Cannot get value because it is DBNull.", e); }
			}
		}
		#endregion

		#region Protected Methods
		/// <summary>
		/// All thirteen names must exist in whichever result set is opened, including a view chosen
		/// by SelectByQuery.
		/// </summary>
		protected override void SetColumnOrdinals()
		{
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
		#endregion

		#region Custom Reader Methods
		/// <summary>
		/// This method will select all the records using the select all stored procedure and return a datareader with all the results.
		/// </summary>
		/// <returns>WhetherRecordFound</returns>
		public bool SelectAll()
		{
			DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = objFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			// The procedure name repeats the gp_ prefix, and it must match the database name
			// exactly as written.
			CommandSelect.CommandText = "gp_gp_schemaUserDataTypes_SelectAll_SelectAll";
			return OpenReader();
		}

		/// <summary>
		/// Starts building a dynamic query
		/// </summary>
		/// <returns>WhetherRecordFound</returns>
		public bool SelectByQuery(Query queryDefinition)
		{
			DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = objFactory.CreateCommand(Connection, CommandType.Text);
			//Sets the table name if it isn't specified in the query
			if (queryDefinition.TableName.Length == 0)
				queryDefinition.TableName = "viewgp_schemaUserDataTypes_SelectAll";
			queryDefinition.BuildCommand(CommandSelect);
			return OpenReader();
		}
		/// <summary>
		/// This method will select records using the SelectByOwnerAndName stored procedure
		/// </summary>
		/// <returns>WhetherRecordFound</returns>
		public bool SelectByOwnerAndName(String Owner, String Name)
		{
			DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = objFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_gp_schemaUserDataTypes_SelectAll_SelectByOwnerAndName";
			// Both strings are sent as VarWChar with size 255. Values longer than that may be cut
			// or rejected by the provider.
			CommandSelect.Parameters.Add(objFactory.CreateCommandParameter("@Owner", OleDbType.VarWChar, 255, Owner));
			CommandSelect.Parameters.Add(objFactory.CreateCommandParameter("@Name", OleDbType.VarWChar, 255, Name));
			return OpenReader();
		}
		public bool IsOwnerNull()
		{
			return DataRecord.IsDBNull(m_OwnerOrdinal);
		}
		public bool IsNameNull()
		{
			return DataRecord.IsDBNull(m_NameOrdinal);
		}
		public bool IsBaseTypeNull()
		{
			return DataRecord.IsDBNull(m_BaseTypeOrdinal);
		}
		public bool IsLengthNull()
		{
			return DataRecord.IsDBNull(m_LengthOrdinal);
		}
		public bool IsNumericPrecisionNull()
		{
			return DataRecord.IsDBNull(m_NumericPrecisionOrdinal);
		}
		public bool IsNumericScaleNull()
		{
			return DataRecord.IsDBNull(m_NumericScaleOrdinal);
		}
		public bool IsRuleNull()
		{
			return DataRecord.IsDBNull(m_RuleOrdinal);
		}
		public bool IsRuleOwnerNull()
		{
			return DataRecord.IsDBNull(m_RuleOwnerOrdinal);
		}
		public bool IsDefaultNull()
		{
			return DataRecord.IsDBNull(m_DefaultOrdinal);
		}
		public bool IsDefaultOwnerNull()
		{
			return DataRecord.IsDBNull(m_DefaultOwnerOrdinal);
		}
		/// <summary>
		/// Lets a caller test for a null script before reading SQLScript, which throws on DBNull.
		/// </summary>
		public bool IsSQLScriptNull()
		{
			return DataRecord.IsDBNull(m_SQLScriptOrdinal);
		}
		
		#endregion
	}
}

/*
 * Gives typed access to rows describing user-defined data types: owner and name, base type,
 * length, precision and scale, nullability and identity flags, bound rule and default with their
 * owners, and a script text. The constructor creates the shared Connection. SelectAll,
 * SelectByQuery and SelectByOwnerAndName each put a new command in CommandSelect and then call
 * OpenReader. SetColumnOrdinals maps the thirteen column names to positions, and the properties
 * and null checks read through those positions.
 */
using System;
using System.Data;
using System.Data.OleDb;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	//Data reader for viewviewschemaUserDataTypes.
	public class viewschemaUserDataTypesDataReaderBase : StronglyTypedDataReader
	{
		// Member variables.
		protected int m_OwnerOrdinal;
		/// <summary>
		/// This field and the others here, along with the Owner position above, stay 0 until
		/// SetColumnOrdinals runs. Any property read earlier would read column 0.
		/// </summary>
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

		// Constructors.
		public viewschemaUserDataTypesDataReaderBase()
		{
			// One connection is created per instance and reused by all three Select methods.
			DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
			Connection = objFactory.CreateConnection();
		}

		// Properties.
		public string Owner
		{
			// A DBNull owner fails the string cast and is rethrown as StrongTypingException. The
			// other string and int properties behave the same way.
			get { try { return (string) DataRecord[m_OwnerOrdinal]; } catch ( InvalidCastException e ) { throw new StrongTypingException("Cannot get value because it is DBNull.", e); } }
		}

		public string Name
		{
			get { try { return (string) DataRecord[m_NameOrdinal]; } catch ( InvalidCastException e ) { throw new StrongTypingException("Cannot get value because it is DBNull.", e); } }
		}

		public bool AllowNulls
		{
			// AllowNulls and AllowIdentity are cast without a guard and have no Is...Null method,
			// so a null in either column raises InvalidCastException.
			get { return (bool) DataRecord[m_AllowNullsOrdinal]; }
		}

		public bool AllowIdentity
		{
			get { return (bool) DataRecord[m_AllowIdentityOrdinal]; }
		}

		public string BaseType
		{
			get { try { return (string) DataRecord[m_BaseTypeOrdinal]; } catch ( InvalidCastException e ) { throw new StrongTypingException("Cannot get value because it is DBNull.", e); } }
		}

		public int Length
		{
			// Length, NumericPrecision and NumericScale unbox to int and need the column to hold
			// exactly a 32-bit integer.
			get { try { return (int) DataRecord[m_LengthOrdinal]; } catch ( InvalidCastException e ) { throw new StrongTypingException("Cannot get value because it is DBNull.", e); } }
		}

		public int NumericPrecision
		{
			get { try { return (int) DataRecord[m_NumericPrecisionOrdinal]; } catch ( InvalidCastException e ) { throw new StrongTypingException("Cannot get value because it is DBNull.", e); } }
		}

		public int NumericScale
		{
			get { try { return (int) DataRecord[m_NumericScaleOrdinal]; } catch ( InvalidCastException e ) { throw new StrongTypingException("Cannot get value because it is DBNull.", e); } }
		}

		public string Rule
		{
			get { try { return (string) DataRecord[m_RuleOrdinal]; } catch ( InvalidCastException e ) { throw new StrongTypingException("Cannot get value because it is DBNull.", e); } }
		}

		public string RuleOwner
		{
			get { try { return (string) DataRecord[m_RuleOwnerOrdinal]; } catch ( InvalidCastException e ) { throw new StrongTypingException("Cannot get value because it is DBNull.", e); } }
		}

		public string Default
		{
			get { try { return (string) DataRecord[m_DefaultOrdinal]; } catch ( InvalidCastException e ) { throw new StrongTypingException("Cannot get value because it is DBNull.", e); } }
		}

		public string DefaultOwner
		{
			get { try { return (string) DataRecord[m_DefaultOwnerOrdinal]; } catch ( InvalidCastException e ) { throw new StrongTypingException("Cannot get value because it is DBNull.", e); } }
		}

		public string SQLScript
		{
			get { try { return (string) DataRecord[m_SQLScriptOrdinal]; } catch ( InvalidCastException e ) { throw new StrongTypingException("Cannot get value because it is DBNull.", e); } }
		} 

		/// <summary>
		/// Every one of these names must be present in the opened result set, or the name lookup
		/// throws. This also applies to text built from a Query in SelectByQuery.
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

		public bool SelectAll()
		{
			DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = objFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_viewschemaUserDataTypes_SelectAll";
			return OpenReader();
		}

		public bool SelectByQuery(Query queryDefinition)
		{
			DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = objFactory.CreateCommand(Connection, CommandType.Text);
			// An empty TableName falls back to this view's name before BuildCommand writes the
			// statement.
			if ( queryDefinition.TableName.Length == 0 )
				queryDefinition.TableName = "viewviewschemaUserDataTypes";
			queryDefinition.BuildCommand(CommandSelect);
			return OpenReader();
		}

		/// <summary>
		/// Looks up user types by owner and name through a stored procedure and returns
		/// OpenReader's result.
		/// </summary>
		public bool SelectByOwnerAndName(string Owner, string Name)
		{
			DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = objFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_viewschemaUserDataTypes_SelectByOwnerAndName";
			// Both parameters are sent as wide variable-length text of size 255. Keep the Add
			// order in step with the procedure's parameter list, because OLE DB binds parameters
			// by position.
			CommandSelect.Parameters.Add(objFactory.CreateCommandParameter("@Owner", OleDbType.VarWChar, 255, Owner));
			CommandSelect.Parameters.Add(objFactory.CreateCommandParameter("@Name", OleDbType.VarWChar, 255, Name));
			return OpenReader();
		}

		public bool IsOwnerNull()
		{
			// Tests only the current row, so call it after a read and before the Owner property.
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

		public bool IsSQLScriptNull()
		{
			return DataRecord.IsDBNull(m_SQLScriptOrdinal);
		}
	}
}

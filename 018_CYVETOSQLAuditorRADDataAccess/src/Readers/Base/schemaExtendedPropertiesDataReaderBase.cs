/*
 * Reads extended-property rows, where each row holds a property name and value plus three levels
 * of type/name pairs identifying the object it is attached to. SelectAll, SelectByQuery or the
 * seven-key lookup builds CommandSelect on the connection made in the constructor and opens it
 * through OpenReader. SetColumnOrdinals then records column positions, which the string getters
 * and Is...Null checks use against the current DataRecord. Every column is a string, so every
 * getter throws StrongTypingException on a null, and each one has a matching null check.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	using System;
	using System.Data;

	using global::RAD.AppFramework.Data;
	using global::RAD.AppFramework.QueryObjects;
	using CYVETO.SQLAuditor.RAD.Common;

	public class schemaExtendedPropertiesDataReaderBase : StronglyTypedDataReader
	{
		/// <summary>
		/// Column positions filled by SetColumnOrdinals. All of them are 0 until then.
		/// </summary>
		protected int	m_Level0TypeOrdinal	;
		protected int 	m_Level0NameOrdinal	;
		protected int 	m_Level1TypeOrdinal	;
		protected int 	m_Level1NameOrdinal	;
		protected int	m_Level2TypeOrdinal	;
		protected int 	m_Level2NameOrdinal	;
		protected int	m_NameOrdinal		;
		protected int 	m_ValueOrdinal		;		

		/// <summary>
		/// Creates only the connection. A Select method must succeed before any property is read.
		/// </summary>
		public schemaExtendedPropertiesDataReaderBase() : 
				base()
		{
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
			this.Connection = factory.CreateConnection();
		}
		/// <summary>
		/// A DBNull.Value fails the String cast, and the InvalidCastException is rethrown as
		/// StrongTypingException with the original as its inner exception.
		/// </summary>
		public String Level0Type
		{
			get
			{
				try
				{
					return((String)DataRecord[m_Level0TypeOrdinal]);
				}
				catch( System.InvalidCastException e )
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.",e);
				}
			}
		}
		public String Level0Name
		{
			get
			{
				try
				{
					return((String)DataRecord[m_Level0NameOrdinal]);
				}
				catch( System.InvalidCastException e )
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.",e);
				}
			}
		}
		public String Level1Type
		{
			get
			{
				try
				{
					return((String)DataRecord[m_Level1TypeOrdinal]);
				}
				catch( System.InvalidCastException e )
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.",e);
				}
			}
		}
		public String Level1Name
		{
			get
			{
				try
				{
					return((String)DataRecord[m_Level1NameOrdinal]);
				}
				catch( System.InvalidCastException e )
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.",e);
				}
			}
		}
		public String Level2Type
		{
			get
			{
				try
				{
					return((String)DataRecord[m_Level2TypeOrdinal]);
				}
				catch( System.InvalidCastException e )
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.",e);
				}
			}
		}
		public String Level2Name
		{
			get
			{
				try
				{
					return((String)DataRecord[m_Level2NameOrdinal]);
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
		public String Value
		{
			get
			{
				try
				{
					return((String)DataRecord[m_ValueOrdinal]);
				}
				catch( System.InvalidCastException e )
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.",e);
				}
			}
		}		

		/// <summary>
		/// GetOrdinal throws IndexOutOfRangeException if any of these eight names is absent, so
		/// each select path must return all of them.
		/// </summary>
		protected override void SetColumnOrdinals()
		{
			m_Level0TypeOrdinal			= DataReader.GetOrdinal("Level0Type");
			m_Level0NameOrdinal			= DataReader.GetOrdinal("Level0Name");
			m_Level1TypeOrdinal			= DataReader.GetOrdinal("Level1Type");
			m_Level1NameOrdinal			= DataReader.GetOrdinal("Level1Name");
			m_Level2TypeOrdinal			= DataReader.GetOrdinal("Level2Type");
			m_Level2NameOrdinal			= DataReader.GetOrdinal("Level2Name");
			m_NameOrdinal				= DataReader.GetOrdinal("Name");
			m_ValueOrdinal				= DataReader.GetOrdinal("Value");
		}
		
		/// <summary>
		/// Replaces CommandSelect with a fresh stored procedure command and returns what OpenReader
		/// reports.
		/// </summary>
		public Boolean SelectAll()
		{
		    DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = factory.CreateCommand(Connection,CommandType.StoredProcedure) ;
			CommandSelect.CommandText = "gp_schemaExtendedProperties_SelectAll";
			return OpenReader();
		}
		public Boolean SelectByQuery(global::RAD.AppFramework.QueryObjects.Query queryDefinition)
		{
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = factory.CreateCommand(Connection,CommandType.Text ) ;
			// An empty TableName is set on the caller's Query object, where it stays afterwards. A
			// null TableName throws at .Length.
			if(0 == queryDefinition.TableName.Length)
			{
				queryDefinition.TableName="viewschemaExtendedProperties";
			}
			queryDefinition.BuildCommand(CommandSelect);
			return OpenReader();
		}
		/// <summary>
		/// Looks up rows by all seven keys at once. Every argument is always bound, so the
		/// procedure receives all seven parameters on every call.
		/// </summary>
		public Boolean SelectByLevel0TypeAndLevel0NameAndLevel1TypeAndLevel1NameAndLevel2TypeAndLevel2NameAndName(String Level0Type,String Level0Name,String Level1Type,String Level1Name,String Level2Type,String Level2Name,String Name)
		{
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = factory.CreateCommand(Connection,CommandType.StoredProcedure) ;
			CommandSelect.CommandText = "gp_schemaExtendedProperties_SelectByLevel0TypeAndLevel0NameAndLevel1TypeAndLevel1NameAndLevel2TypeAndLevel2NameAndName";
			// Each parameter is declared VarWChar with size 255 and is added in the same order as
			// the procedure's @-names.
			CommandSelect.Parameters.Add(factory.CreateCommandParameter("@Level0Type", System.Data.OleDb.OleDbType.VarWChar, 255, Level0Type));
			CommandSelect.Parameters.Add(factory.CreateCommandParameter("@Level0Name", System.Data.OleDb.OleDbType.VarWChar, 255, Level0Name));
			CommandSelect.Parameters.Add(factory.CreateCommandParameter("@Level1Type", System.Data.OleDb.OleDbType.VarWChar, 255, Level1Type));
			CommandSelect.Parameters.Add(factory.CreateCommandParameter("@Level1Name", System.Data.OleDb.OleDbType.VarWChar, 255, Level1Name));
			CommandSelect.Parameters.Add(factory.CreateCommandParameter("@Level2Type", System.Data.OleDb.OleDbType.VarWChar, 255, Level2Type));
			CommandSelect.Parameters.Add(factory.CreateCommandParameter("@Level2Name", System.Data.OleDb.OleDbType.VarWChar, 255, Level2Name));
			CommandSelect.Parameters.Add(factory.CreateCommandParameter("@Name", System.Data.OleDb.OleDbType.VarWChar, 255, Name));
			return OpenReader();
		}
		
		/// <summary>
		/// Each check reads DBNull directly and does not throw, so it is the way to test a column
		/// before calling its getter.
		/// </summary>
		public Boolean IsLevel0TypeNull()
		{
			return DataRecord.IsDBNull(m_Level0TypeOrdinal);
		}
		public Boolean IsLevel0NameNull()
		{
			return DataRecord.IsDBNull(m_Level0NameOrdinal);
		}
		public Boolean IsLevel1TypeNull()
		{
			return DataRecord.IsDBNull(m_Level1TypeOrdinal);
		}
		public Boolean IsLevel1NameNull()
		{
			return DataRecord.IsDBNull(m_Level1NameOrdinal);
		}
		public Boolean IsLevel2TypeNull()
		{
			return DataRecord.IsDBNull(m_Level2TypeOrdinal);
		}
		public Boolean IsLevel2NameNull()
		{
			return DataRecord.IsDBNull(m_Level2NameOrdinal);
		}
		public Boolean IsNameNull()
		{
			return DataRecord.IsDBNull(m_NameOrdinal);
		}
		public Boolean IsValueNull()
		{
			return DataRecord.IsDBNull(m_ValueOrdinal);
		}		
	}
}

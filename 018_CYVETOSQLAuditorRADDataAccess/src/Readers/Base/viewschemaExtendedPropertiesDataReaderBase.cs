/*
 * Reads the rows of the viewschemaExtendedProperties view and exposes its eight string columns
 * through typed properties and null tests. The constructor takes a connection from the common
 * factory. Each of SelectAll, SelectByQuery and the seven-part key lookup builds a new
 * CommandSelect on that connection and returns the result of the inherited OpenReader.
 * SetColumnOrdinals caches the column positions, and every property and IsXNull method uses them
 * against the current DataRecord. A DBNull read through a property raises StrongTypingException,
 * so columns that can be null should be checked with their IsXNull method first.
 */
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
	/// A base class for the strongly-typed DataReader class that represents the data from the viewschemaExtendedProperties view.
	///	You can use this class to get the data from the view.
	/// </summary>
	public class viewschemaExtendedPropertiesDataReaderBase : StronglyTypedDataReader
	{
		/// <summary>
		/// Positions are set in this class only by SetColumnOrdinals. Until it runs, all eight hold
		/// 0, and every property would read column 0.
		/// </summary>
		protected int m_Level0TypeOrdinal;
		protected int m_Level0NameOrdinal;
		protected int m_Level1TypeOrdinal;
		protected int m_Level1NameOrdinal;
		protected int m_Level2TypeOrdinal;
		protected int m_Level2NameOrdinal;
		protected int m_NameOrdinal;
		protected int m_ValueOrdinal;
	
		/// <summary>
		/// The connection is made here once and reused by every Select method below, which replace
		/// only the command.
		/// </summary>
		public viewschemaExtendedPropertiesDataReaderBase() : base()
		{
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();
			Connection = dataObjectFactory.CreateConnection();
		}
	
		
		/// <summary>
		/// The value of the Level0Type field.
		/// </summary>
		public string Level0Type
		{
			get
			{	
				try
				{
					// A DBNull value fails the string cast with InvalidCastException. The catch
					// rethrows it as StrongTypingException, with the original as the inner
					// exception.
					return (string) DataRecord[m_Level0TypeOrdinal];
				}
				catch (System.InvalidCastException e)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
		
		/// <summary>
		/// The value of the Level0Name field.
		/// </summary>
		public string Level0Name
		{
			get
			{	
				try
				{
					return (string) DataRecord[m_Level0NameOrdinal];
				}
				catch (System.InvalidCastException e)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
		
		/// <summary>
		/// The value of the Level1Type field.
		/// </summary>
		public string Level1Type
		{
			get
			{	
				try
				{
					return (string) DataRecord[m_Level1TypeOrdinal];
				}
				catch (System.InvalidCastException e)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
		
		/// <summary>
		/// The value of the Level1Name field.
		/// </summary>
		public string Level1Name
		{
			get
			{	
				try
				{
					// The level columns all follow the same pattern: any value that is not a
					// string, not only DBNull, ends up in this catch.
					return (string) DataRecord[m_Level1NameOrdinal];
				}
				catch (System.InvalidCastException e)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
		
		/// <summary>
		/// The value of the Level2Type field.
		/// </summary>
		public string Level2Type
		{
			get
			{	
				try
				{
					return (string) DataRecord[m_Level2TypeOrdinal];
				}
				catch (System.InvalidCastException e)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
		
		/// <summary>
		/// The value of the Level2Name field.
		/// </summary>
		public string Level2Name
		{
			get
			{	
				try
				{
					return (string) DataRecord[m_Level2NameOrdinal];
				}
				catch (System.InvalidCastException e)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
		
		/// <summary>
		/// The value of the Name field.
		/// </summary>
		public string Name
		{
			get
			{	
				try
				{
					// Name and Value are read exactly like the level columns, by their cached
					// positions on the current record.
					return (string) DataRecord[m_NameOrdinal];
				}
				catch (System.InvalidCastException e)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
		
		/// <summary>
		/// The value of the Value field.
		/// </summary>
		public string Value
		{
			get
			{	
				try
				{
					// Value is cast to string like the other columns, so a non-string value in
					// this column also raises StrongTypingException.
					return (string) DataRecord[m_ValueOrdinal];
				}
				catch (System.InvalidCastException e)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		/// <summary>
		/// Resolves all eight names against the open DataReader. The strings must match the view's
		/// column names, because the accessors read only by the positions stored here.
		/// </summary>
		protected override void SetColumnOrdinals()
		{
			m_Level0TypeOrdinal = DataReader.GetOrdinal("Level0Type");
			m_Level0NameOrdinal = DataReader.GetOrdinal("Level0Name");
			m_Level1TypeOrdinal = DataReader.GetOrdinal("Level1Type");
			m_Level1NameOrdinal = DataReader.GetOrdinal("Level1Name");
			m_Level2TypeOrdinal = DataReader.GetOrdinal("Level2Type");
			m_Level2NameOrdinal = DataReader.GetOrdinal("Level2Name");
			m_NameOrdinal = DataReader.GetOrdinal("Name");
			m_ValueOrdinal = DataReader.GetOrdinal("Value");
		}
	
		/// <summary>
		/// This method selects all records from the viewschemaExtendedProperties view,.
		/// </summary>
		public bool SelectAll()
		{
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();
			// The stored-procedure command replaces any earlier CommandSelect and is bound to the
			// shared connection.
			CommandSelect = dataObjectFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_viewschemaExtendedProperties_SelectAll";
			return OpenReader();
		}
	
		public bool SelectByQuery(Query queryDefinition)
		{
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = dataObjectFactory.CreateCommand(Connection, CommandType.Text);
			
			// An empty TableName falls back to the default view before the command is built.
			// queryDefinition must not be null, since its TableName is read directly.
			if (queryDefinition.TableName.Length == 0) {
				queryDefinition.TableName = "viewviewschemaExtendedProperties";
			}
			
			// BuildCommand fills CommandSelect, which is already a text command on the shared
			// connection.
			queryDefinition.BuildCommand(CommandSelect);
			
			return OpenReader();
		}
	
		/// <summary>
		/// This method selects a single record from the viewschemaExtendedProperties view, by its primary key.
		/// </summary>
		public bool SelectByLevel0TypeAndLevel0NameAndLevel1TypeAndLevel1NameAndLevel2TypeAndLevel2NameAndName(string Level0Type, string Level0Name, string Level1Type, string Level1Name, string Level2Type, string Level2Name, string Name)
		{
			// Builds a stored-procedure command for the seven key parts; each is declared VarWChar
			// with size 255.
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = dataObjectFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_viewschemaExtendedProperties_SelectByLevel0TypeAndLevel0NameAndLevel1TypeAndLevel1NameAndLevel2TypeAndLevel2NameAndName";
			// Parameters are added in the same order as the method's arguments. When a command
			// binds parameters by position, as OLE DB commands do, this order must match the
			// procedure's parameter list.
			CommandSelect.Parameters.Add(dataObjectFactory.CreateCommandParameter("@Level0Type", OleDbType.VarWChar, 255, Level0Type));
			CommandSelect.Parameters.Add(dataObjectFactory.CreateCommandParameter("@Level0Name", OleDbType.VarWChar, 255, Level0Name));
			CommandSelect.Parameters.Add(dataObjectFactory.CreateCommandParameter("@Level1Type", OleDbType.VarWChar, 255, Level1Type));
			CommandSelect.Parameters.Add(dataObjectFactory.CreateCommandParameter("@Level1Name", OleDbType.VarWChar, 255, Level1Name));
			CommandSelect.Parameters.Add(dataObjectFactory.CreateCommandParameter("@Level2Type", OleDbType.VarWChar, 255, Level2Type));
			CommandSelect.Parameters.Add(dataObjectFactory.CreateCommandParameter("@Level2Name", OleDbType.VarWChar, 255, Level2Name));
			CommandSelect.Parameters.Add(dataObjectFactory.CreateCommandParameter("@Name", OleDbType.VarWChar, 255, Name));
			// As with the other Select methods, the result comes from OpenReader on the newly
			// built command.
			return OpenReader();
		}
		
		public bool IsLevel0TypeNull()
		{
			// Checks the current record without casting, so it is safe to call before reading
			// Level0Type.
			return DataRecord.IsDBNull(m_Level0TypeOrdinal);
		}		
		public bool IsLevel0NameNull()
		{
			return DataRecord.IsDBNull(m_Level0NameOrdinal);
		}		
		public bool IsLevel1TypeNull()
		{
			return DataRecord.IsDBNull(m_Level1TypeOrdinal);
		}		
		public bool IsLevel1NameNull()
		{
			return DataRecord.IsDBNull(m_Level1NameOrdinal);
		}		
		public bool IsLevel2TypeNull()
		{
			return DataRecord.IsDBNull(m_Level2TypeOrdinal);
		}		
		public bool IsLevel2NameNull()
		{
			return DataRecord.IsDBNull(m_Level2NameOrdinal);
		}		
		public bool IsNameNull()
		{
			return DataRecord.IsDBNull(m_NameOrdinal);
		}		
		public bool IsValueNull()
		{
			// Value is the only column outside the seven-part key; calling this test before
			// reading it avoids the StrongTypingException its property raises on DBNull.
			return DataRecord.IsDBNull(m_ValueOrdinal);
		}
	}
}

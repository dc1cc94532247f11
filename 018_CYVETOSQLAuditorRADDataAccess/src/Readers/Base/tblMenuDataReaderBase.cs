/*
 * Reads menu rows of nine columns through a strongly typed reader. The constructor creates the
 * connection. SelectAll, SelectByQuery or SelectByMenuID then replaces CommandSelect and opens the
 * reader, and SetColumnOrdinals supplies the column positions that every getter and Is...Null
 * method indexes into the current record. Eight getters wrap the cast failure in
 * StrongTypingException and have a matching Is...Null check. LastSelected has neither, so a DBNull
 * there raises InvalidCastException.
 */
using System;
using System.Data;
using System.Data.OleDb;
using System.Data.SqlClient;
using System.Data.Sql;
using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.DataAccess;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	public class tblMenuDataReaderBase : StronglyTypedDataReader
	{
		/// <summary>
		/// These ordinals stay 0 until SetColumnOrdinals runs, and the getters rely on them
		/// matching the record currently exposed through DataRecord.
		/// </summary>
		protected int m_MenuIDOrdinal;
		protected int m_MenuNameOrdinal;
		protected int m_CategoryOrdinal;
		protected int m_ParentMenuIDOrdinal;
		protected int m_LevelOrdinal;
		protected int m_URLOrdinal;
		protected int m_DescriptionOrdinal;
		protected int m_ImageListIndexOrdinal;
		protected int m_LastSelectedOrdinal;
		

		public tblMenuDataReaderBase() : base()
		{
			
			DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
			Connection = objFactory.CreateConnection();
		}


		public int MenuID
		{
			get
			{
				// An int column holding DBNull fails the unboxing cast, and the
				// InvalidCastException is rewrapped so callers see StrongTypingException.
				try { return (int) DataRecord[m_MenuIDOrdinal]; }
				catch (InvalidCastException ex) { throw new StrongTypingException("Cannot get value because it is DBNull.", ex); }
			}
		}

		public string MenuName
		{
			get
			{
				try { return (string) DataRecord[m_MenuNameOrdinal]; }
				catch (InvalidCastException ex) { throw new StrongTypingException("Cannot get value because it is DBNull.", ex); }
			}
		}

		public string Category
		{
			get
			{
				try { return (string) DataRecord[m_CategoryOrdinal]; }
				catch (InvalidCastException ex) { throw new StrongTypingException("Cannot get value because it is DBNull.", ex); }
			}
		}

		public int ParentMenuID
		{
			get
			{
				// Test IsParentMenuIDNull before reading this, since a missing value cannot be
				// returned as an int.
				try { return (int) DataRecord[m_ParentMenuIDOrdinal]; }
				catch (InvalidCastException ex) { throw new StrongTypingException("Cannot get value because it is DBNull.", ex); }
			}
		}

		public int Level
		{
			get
			{
				try { return (int) DataRecord[m_LevelOrdinal]; }
				catch (InvalidCastException ex) { throw new StrongTypingException("Cannot get value because it is DBNull.", ex); }
			}
		}

		public string URL
		{
			get
			{
				try { return (string) DataRecord[m_URLOrdinal]; }
				catch (InvalidCastException ex) { throw new StrongTypingException("Cannot get value because it is DBNull.", ex); }
			}
		}

		public string Description
		{
			get
			{
				try { return (string) DataRecord[m_DescriptionOrdinal]; }
				catch (InvalidCastException ex) { throw new StrongTypingException("Cannot get value because it is DBNull.", ex); }
			}
		}

		public int ImageListIndex
		{
			get
			{
				// A DBNull here is reported the same way, so IsImageListIndexNull is the check to
				// make before reading the index.
				try { return (int) DataRecord[m_ImageListIndexOrdinal]; }
				catch (InvalidCastException ex) { throw new StrongTypingException("Cannot get value because it is DBNull.", ex); }
			}
		}

		public bool LastSelected
		{
			get
			{
				// There is no try/catch here and no IsLastSelectedNull method, so a DBNull in this
				// column throws InvalidCastException directly.
				return (bool) DataRecord[m_LastSelectedOrdinal];
			}
		}

		
		protected override void SetColumnOrdinals()
		{
			// All nine names must be present in the result set, whether it came from the procedure
			// or from the view chosen in SelectByQuery.
			m_MenuIDOrdinal = DataReader.GetOrdinal("MenuID");
			m_MenuNameOrdinal = DataReader.GetOrdinal("MenuName");
			m_CategoryOrdinal = DataReader.GetOrdinal("Category");
			m_ParentMenuIDOrdinal = DataReader.GetOrdinal("ParentMenuID");
			m_LevelOrdinal = DataReader.GetOrdinal("Level");
			m_URLOrdinal = DataReader.GetOrdinal("URL");
			m_DescriptionOrdinal = DataReader.GetOrdinal("Description");
			m_ImageListIndexOrdinal = DataReader.GetOrdinal("ImageListIndex");
			m_LastSelectedOrdinal = DataReader.GetOrdinal("LastSelected");
		}
		
		public bool SelectAll()
		{
			DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = objFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_tblMenu_SelectAll";

			return OpenReader();
		}

		public bool SelectByQuery(Query queryDefinition)
		{
			DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = objFactory.CreateCommand(Connection, CommandType.Text);
			// Only an empty TableName is swapped for viewtblMenu, and a non-empty one passes
			// through to BuildCommand unchanged.
			if (queryDefinition.TableName.Length == 0) {
				queryDefinition.TableName = "viewtblMenu";
			}
			queryDefinition.BuildCommand(CommandSelect);

			return OpenReader();
		}

		public bool SelectByMenuID(int MenuID)
		{
			DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = objFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_tblMenu_SelectByMenuID";
			// The parameter name must match the procedure's @MenuID, and the value is sent as
			// OleDbType.Integer.
			CommandSelect.Parameters.Add(objFactory.CreateCommandParameter("@MenuID", OleDbType.Integer, MenuID));

			return OpenReader();
		}

		
		/// <summary>
		/// These checks call IsDBNull on DataRecord and never cast, so they never throw
		/// StrongTypingException and are the way to test a column before calling its getter.
		/// </summary>
		public bool IsMenuIDNull()
		{
			return DataRecord.IsDBNull(m_MenuIDOrdinal);
		}

		public bool IsMenuNameNull()
		{
			return DataRecord.IsDBNull(m_MenuNameOrdinal);
		}

		public bool IsCategoryNull()
		{
			return DataRecord.IsDBNull(m_CategoryOrdinal);
		}

		public bool IsParentMenuIDNull()
		{
			return DataRecord.IsDBNull(m_ParentMenuIDOrdinal);
		}

		public bool IsLevelNull()
		{
			return DataRecord.IsDBNull(m_LevelOrdinal);
		}

		public bool IsURLNull()
		{
			return DataRecord.IsDBNull(m_URLOrdinal);
		}

		public bool IsDescriptionNull()
		{
			return DataRecord.IsDBNull(m_DescriptionOrdinal);
		}

		public bool IsImageListIndexNull()
		{
			return DataRecord.IsDBNull(m_ImageListIndexOrdinal);
		}
	}
}

/*
 * Reads menu rows through a strongly typed reader over a factory-made connection. A Select method
 * builds CommandSelect and calls OpenReader. SetColumnOrdinals caches the position of each named
 * column for the getters that follow. Int and string getters convert the InvalidCastException from
 * a DBNull value into StrongTypingException, and the single bool getter does not. The IsXNull
 * methods check the current record so callers can skip null columns before reading them.
 */
using System;
using System.Data;
using System.Data.OleDb;


using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	public class qryMenuLevel2DataReaderBase : StronglyTypedDataReader
	{
		#region Private Members

		// Ordinal properties
		protected int m_MenuIDOrdinal;
		/// <summary>
		/// All ordinals start at 0 and hold real positions only after SetColumnOrdinals has run
		/// against the open reader.
		/// </summary>
		protected int m_MenuNameOrdinal;
		protected int m_CategoryOrdinal;
		protected int m_ParentMenuIDOrdinal;
		protected int m_LevelOrdinal;
		protected int m_URLOrdinal;
		protected int m_DescriptionOrdinal;
		protected int m_ImageListIndexOrdinal;
		protected int m_LastSelectedOrdinal;
		#endregion
		#region Constructors
		/// <summary>
		/// One connection is created per instance, and each Select call below issues its command on
		/// it.
		/// </summary>
		public qryMenuLevel2DataReaderBase() 
		{
			DatabaseAccessObjectFactory daoFactory = CommonFactory.CreateDataObjectFactory();
			this.Connection = daoFactory.CreateConnection();
		}
		#endregion
		#region Public Properties

		// Field properties
		public int MenuID
		{
			get
			{
				try
				{
					// The cast needs a boxed Int32. DBNull or a value of another type throws
					// InvalidCastException, which is rethrown as StrongTypingException.
					return (int)DataRecord[m_MenuIDOrdinal];
				}
				catch (InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
				}
			}
		}
		public string MenuName
		{
			get
			{
				try
				{
					return (string)DataRecord[m_MenuNameOrdinal];
				}
				catch (InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
				}
			}
		}
		public string Category
		{
			get
			{
				try
				{
					return (string)DataRecord[m_CategoryOrdinal];
				}
				catch (InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
				}
			}
		}
		public int ParentMenuID
		{
			get
			{
				try
				{
					return (int)DataRecord[m_ParentMenuIDOrdinal];
				}
				catch (InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
				}
			}
		}
		public int Level
		{
			get
			{
				try
				{
					return (int)DataRecord[m_LevelOrdinal];
				}
				catch (InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
				}
			}
		}
		public string URL
		{
			get
			{
				try
				{
					return (string)DataRecord[m_URLOrdinal];
				}
				catch (InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
				}
			}
		}
		public string Description
		{
			get
			{
				try
				{
					return (string)DataRecord[m_DescriptionOrdinal];
				}
				catch (InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
				}
			}
		}
		public int ImageListIndex
		{
			get
			{
				try
				{
					return (int)DataRecord[m_ImageListIndexOrdinal];
				}
				catch (InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
				}
			}
		}
		public bool LastSelected
		{
			get
			{
				// There is no wrapping here, so a DBNull value raises InvalidCastException as is,
				// and there is no IsLastSelectedNull method.
				return (bool)DataRecord[m_LastSelectedOrdinal];
			}
		}

		#endregion
		#region Column Ordinals

		/// <summary>
		/// Each name must exist in the returned result set, since the getters index DataRecord by
		/// these cached positions.
		/// </summary>
		protected override void SetColumnOrdinals()
		{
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

		#endregion
		#region Query Methods

		public bool SelectAll()
		{
			DatabaseAccessObjectFactory daoFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = daoFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_qryMenuLevel2_SelectAll";
			return OpenReader();
		}
		public bool SelectByQuery(Query queryDefinition)
		{
			DatabaseAccessObjectFactory daoFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = daoFactory.CreateCommand(Connection, CommandType.Text);

			// An empty TableName is replaced by the default view name directly on the caller's
			// Query object, which then keeps it.
			if (queryDefinition.TableName.Length == 0) queryDefinition.TableName = "viewqryMenuLevel2";
			queryDefinition.BuildCommand(CommandSelect);
			return OpenReader();
		}
		public bool SelectByMenuID(int MenuID)
		{
			DatabaseAccessObjectFactory daoFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = daoFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_qryMenuLevel2_SelectByMenuID";

			// MenuID goes as an Integer parameter with no size argument, on a new command that
			// replaces any earlier one.
			CommandSelect.Parameters.Add(daoFactory.CreateCommandParameter("@MenuID", OleDbType.Integer, MenuID));
			return OpenReader();
		}

		#endregion
		#region Nullability Methods

		/// <summary>
		/// Reads the current record. Only LastSelected lacks a matching null check.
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
		#endregion
	}
}

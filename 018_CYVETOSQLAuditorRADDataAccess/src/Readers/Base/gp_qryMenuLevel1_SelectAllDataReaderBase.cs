/*
 * Gives typed access to rows of the gp_qryMenuLevel1_SelectAll result through the framework's
 * StronglyTypedDataReader. The constructor takes a connection from the common factory. Each Select
 * method places a new command in CommandSelect and calls OpenReader. SetColumnOrdinals looks each
 * column up by name so the properties can read the current record by position. Most properties
 * throw StrongTypingException on DBNull, and the IsXxxNull methods let a caller test a column
 * first.
 */
using System;
using System.Data;

using System.Data.OleDb;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	/// <summary>
	/// Strongly typed DataReader for gp_qryMenuLevel1_SelectAll stored procedure.
	/// </summary>
	public class gp_qryMenuLevel1_SelectAllDataReaderBase : StronglyTypedDataReader
	{
		/// <summary>
		/// Positions start at 0 and hold real values only after SetColumnOrdinals runs; before that
		/// every property reads column 0.
		/// </summary>
		protected int m_MenuIDOrdinal = 0;
		protected int m_MenuNameOrdinal = 0;
		protected int m_CategoryOrdinal = 0;
		protected int m_ParentMenuIDOrdinal = 0;
		protected int m_LevelOrdinal = 0;
		protected int m_URLOrdinal = 0;
		protected int m_DescriptionOrdinal = 0;
		protected int m_ImageListIndexOrdinal = 0;
		protected int m_LastSelectedOrdinal = 0;


		#region Constructor

		public gp_qryMenuLevel1_SelectAllDataReaderBase()
		{
			// Get database connection from factory.
			DatabaseAccessObjectFactory DataObjectFactory = CommonFactory.CreateDataObjectFactory();
			Connection = DataObjectFactory.CreateConnection();
		}

		#endregion

		#region Properties

		public int MenuID
		{
			get
			{
				try
				{
					// Casting a DBNull cell to int raises InvalidCastException, rethrown as
					// StrongTypingException with the original as inner exception. Call
					// IsMenuIDNull first to avoid it.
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
				// Unlike the other properties, this cast is not wrapped, so a DBNull value
				// surfaces as InvalidCastException, and no null-check method exists for this
				// column.
				return (bool)DataRecord[m_LastSelectedOrdinal];
			}
		}

		#endregion

		protected override void SetColumnOrdinals()
		{
			// Lookup is by name, so the result may return columns in any order. A column missing
			// from the result makes GetOrdinal throw.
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

		/// <summary>
		/// Replaces CommandSelect with a stored-procedure command on the connection made in the
		/// constructor and returns what OpenReader reports.
		/// </summary>
		public bool SelectAll()
		{
			DatabaseAccessObjectFactory DataObjectFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = DataObjectFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_gp_qryMenuLevel1_SelectAll_SelectAll";

			return OpenReader();
		}

		public bool SelectByQuery(Query queryDefinition)
		{
			DatabaseAccessObjectFactory DataObjectFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = DataObjectFactory.CreateCommand(Connection, CommandType.Text);

			// An empty TableName is set on the caller's Query object, so the default view name
			// stays on it after the call.
			if(queryDefinition.TableName.Length == 0)
			{
				queryDefinition.TableName = "viewgp_qryMenuLevel1_SelectAll";
			}

			queryDefinition.BuildCommand(CommandSelect);

			return OpenReader();
		}

		public bool SelectByMenuID(int MenuID)
		{
			DatabaseAccessObjectFactory DataObjectFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = DataObjectFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_gp_qryMenuLevel1_SelectAll_SelectByMenuID";

			// MenuID is passed by value as an integer parameter rather than bound to a row column.
			CommandSelect.Parameters.Add(
				DataObjectFactory.CreateCommandParameter(
				"@MenuID", OleDbType.Integer, MenuID));

			return OpenReader();
		}



		#region Column Null Check Methods
		/// <summary>
		/// Tests the current record at the position found by SetColumnOrdinals. Use it before
		/// reading MenuID, whose getter throws on DBNull.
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

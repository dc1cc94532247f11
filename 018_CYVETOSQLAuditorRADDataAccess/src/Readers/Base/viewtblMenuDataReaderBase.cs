using System;
using System.Data;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.DataAccess;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	/// <summary>
	/// viewtblMenuDataReaderBase class. A StronglyTypedDataReader base for the viewtblMenu desktop table.
	/// </summary>
	public class viewtblMenuDataReaderBase : StronglyTypedDataReader
	{
		/// <summary>
		/// Column MenuID ordinals for speed in the IntelliPropertySet's
		/// </summary>
		protected Int32 m_MenuIDOrdinal;
		/// <summary>
		/// Column MenuName ordinals for speed in the IntelliPropertySet's
		/// </summary>
		protected Int32 m_MenuNameOrdinal;
		/// <summary>
		/// Column Category ordinals for speed in the IntelliPropertySet's
		/// </summary>
		protected Int32 m_CategoryOrdinal;
		/// <summary>
		/// Column ParentMenuID ordinals for speed in the IntelliPropertySet's
		/// </summary>
		protected Int32 m_ParentMenuIDOrdinal;
		/// <summary>
		/// Column Level ordinals for speed in the IntelliPropertySet's
		/// </summary>
		protected Int32 m_LevelOrdinal;
		/// <summary>
		/// Column URL ordinals for speed in the IntelliPropertySet's
		/// </summary>
		protected Int32 m_URLOrdinal;
		/// <summary>
		/// Column Description ordinals for speed in the IntelliPropertySet's
		/// </summary>
		protected Int32 m_DescriptionOrdinal;
		/// <summary>
		/// Column ImageListIndex ordinals for speed in the IntelliPropertySet's
		/// </summary>
		protected Int32 m_ImageListIndexOrdinal;
		/// <summary>
		/// Column LastSelected ordinals for speed in the IntelliPropertySet's
		/// </summary>
		protected Int32 m_LastSelectedOrdinal;

		/// <summary>
		/// Constructs a viewtblMenuDataReaderBase instance.
		/// </summary>
		public viewtblMenuDataReaderBase() : base()
		{
			// Each reader gets its own connection from the common factory, so the readers do not
			// share one connection.
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();
			Connection = dataObjectFactory.CreateConnection();

		}

		#region Property Accessors for the columns

		/// <summary>
		/// MenuID property. (int)
		/// </summary>
		public int MenuID
		{
			get
			{
				try
				{
					// When the column is DBNull, the cast throws InvalidCastException, which is
					// reported as a StrongTypingException. Call IsMenuIDNull first to avoid it.
					return (int)DataRecord[m_MenuIDOrdinal];
				}
				catch (System.InvalidCastException e)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
		/// <summary>
		/// MenuName property. (string)
		/// </summary>
		public string MenuName
		{
			get
			{
				try
				{
					return (string)DataRecord[m_MenuNameOrdinal];
				}
				catch (System.InvalidCastException e)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		/// <summary>
		/// Category property. (string)
		/// </summary>
		public string Category
		{
			get
			{
				try
				{
					return (string)DataRecord[m_CategoryOrdinal];
				}
				catch (System.InvalidCastException e)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		/// <summary>
		/// ParentMenuID property. (int)
		/// </summary>
		public int ParentMenuID
		{
			get
			{
				try
				{
					return (int)DataRecord[m_ParentMenuIDOrdinal];
				}
				catch (System.InvalidCastException e)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
		/// <summary>
		/// Level property. (int)
		/// </summary>
		public int Level
		{
			get
			{
				try
				{
					return (int)DataRecord[m_LevelOrdinal];
				}
				catch (System.InvalidCastException e)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		/// <summary>
		/// URL property. (string)
		/// </summary>
		public string URL
		{
			get
			{
				try
				{
					return (string)DataRecord[m_URLOrdinal];
				}
				catch (System.InvalidCastException e)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		/// <summary>
		/// Description property. (string)
		/// </summary>
		public string Description
		{
			get
			{
				try
				{
					return (string)DataRecord[m_DescriptionOrdinal];
				}
				catch (System.InvalidCastException e)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		/// <summary>
		/// ImageListIndex property. (int)
		/// </summary>
		public int ImageListIndex
		{
			get
			{
				try
				{
					return (int)DataRecord[m_ImageListIndexOrdinal];
				}
				catch (System.InvalidCastException e)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		/// <summary>
		/// LastSelected property. (bool)
		/// </summary>
		public bool LastSelected
		{
			get
			{
				// Unlike the other accessors, a DBNull here throws InvalidCastException itself,
				// and there is no IsLastSelectedNull method to check beforehand.
				return (bool)DataRecord[m_LastSelectedOrdinal];
			}
		}

		#endregion

		/// <summary>
		/// Sets all of the column ordinals in the IntelliPropertySet's so we can access
		/// columns by their column index instead of their name.
		/// </summary>
		protected override void SetColumnOrdinals()
		{

			// GetOrdinal throws when a column is missing, so the result set of every select must
			// include all nine columns.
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

		#region SelectAll 
		/// <summary>
		/// Creates a command object with the SelectAll stored procedure as it's command text.
		/// Opens a reader with the results of the command.
		/// </summary>
		/// <returns>Returns true if there are any rows in the data reader. False if there are no
		/// rows in the reader.</returns>
		public bool SelectAll()
		{
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = dataObjectFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			// Setting CommandSelect replaces any earlier command, so a reader runs only one select
			// at a time.
			CommandSelect.CommandText = "gp_viewtblMenu_SelectAll";
			
			return OpenReader();
		}
		#endregion

		#region SelectByQuery
		/// <summary>
		/// Returns true when the reader has rows. Passing a null queryDefinition throws
		/// NullReferenceException when TableName is read.
		/// </summary>
		public bool SelectByQuery(Query queryDefinition)
		{
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = dataObjectFactory.CreateCommand(Connection, CommandType.Text);


			// An empty TableName is set to viewviewtblMenu on the caller's Query object, so later
			// use of the same object sees that name.
			if (queryDefinition.TableName.Length == 0)
			{
				queryDefinition.TableName = "viewviewtblMenu";
			}

			queryDefinition.BuildCommand(CommandSelect);
			return OpenReader();
		}

		
		#endregion
		
		#region SelectByMenuID 
		/// <summary>
		/// Opens a reader over the gp_viewtblMenu_SelectByMenuID result for the given MenuID.
		/// Returns true when it has rows.
		/// </summary>
		public bool SelectByMenuID(int MenuID)
		{
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = dataObjectFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_viewtblMenu_SelectByMenuID";
			CommandSelect.Parameters.Add(dataObjectFactory.CreateCommandParameter("@MenuID", System.Data.OleDb.OleDbType.Integer, MenuID));
			
			return OpenReader();
		}
		#endregion


		#region Is column null methods
		/// <summary>
		/// Call this method to see if the MenuID column contains a null value.
		/// </summary>
		/// <returns>True if the column contains a null value, false if it doesn't.</returns>
		public bool IsMenuIDNull()
		{
			return DataRecord.IsDBNull(m_MenuIDOrdinal);
		}
	
		/// <summary>
		/// Call this method to see if the MenuName column contains a null value.
		/// </summary>
		/// <returns>True if the column contains a null value, false if it doesn't.</returns>
		public bool IsMenuNameNull()
		{
			return DataRecord.IsDBNull(m_MenuNameOrdinal);
		}
	
		/// <summary>
		/// Call this method to see if the Category column contains a null value.
		/// </summary>
		/// <returns>True if the column contains a null value, false if it doesn't.</returns>
		public bool IsCategoryNull()
		{
			return DataRecord.IsDBNull(m_CategoryOrdinal);
		}
	
		/// <summary>
		/// Call this method to see if the ParentMenuID column contains a null value.
		/// </summary>
		/// <returns>True if the column contains a null value, false if it doesn't.</returns>
		public bool IsParentMenuIDNull()
		{
			return DataRecord.IsDBNull(m_ParentMenuIDOrdinal);
		}
	
		/// <summary>
		/// Call this method to see if the Level column contains a null value.
		/// </summary>
		/// <returns>True if the column contains a null value, false if it doesn't.</returns>
		public bool IsLevelNull()
		{
			return DataRecord.IsDBNull(m_LevelOrdinal);
		}
	
		/// <summary>
		/// Call this method to see if the URL column contains a null value.
		/// </summary>
		/// <returns>True if the column contains a null value, false if it doesn't.</returns>
		public bool IsURLNull()
		{
			return DataRecord.IsDBNull(m_URLOrdinal);
		}
	
		/// <summary>
		/// Call this method to see if the Description column contains a null value.
		/// </summary>
		/// <returns>True if the column contains a null value, false if it doesn't.</returns>
		public bool IsDescriptionNull()
		{
			return DataRecord.IsDBNull(m_DescriptionOrdinal);
		}
	
		/// <summary>
		/// Call this method to see if the ImageListIndex column contains a null value.
		/// </summary>
		/// <returns>True if the column contains a null value, false if it doesn't.</returns>
		public bool IsImageListIndexNull()
		{
			return DataRecord.IsDBNull(m_ImageListIndexOrdinal);
		}
	

		#endregion
	}
}

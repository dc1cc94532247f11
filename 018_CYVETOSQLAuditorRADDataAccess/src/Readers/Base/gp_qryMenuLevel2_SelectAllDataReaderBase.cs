/*
 * Reads rows of a menu query one at a time and exposes each column as a typed property of the
 * current row. The constructor creates a connection. SelectAll, SelectByQuery and SelectByMenuID
 * each build a new select command on that connection and pass control to the inherited OpenReader.
 * Every property and null check indexes DataRecord through an ordinal field, so SetColumnOrdinals
 * must have filled those fields before any column is read. A column holding DBNull should be
 * tested with its IsXxxNull method first, because the typed getters throw instead of returning a
 * default.
 */
#region Using Directives

using System;
using System.Data;
using System.Data.OleDb;

using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;

using CYVETO.SQLAuditor.RAD.Common;

#endregion

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	public class gp_qryMenuLevel2_SelectAllDataReaderBase : StronglyTypedDataReader
	{
		#region Constructors
		public gp_qryMenuLevel2_SelectAllDataReaderBase()
		{
			// A fresh factory is built here and again in each Select method, but the connection is
			// created only once per reader, and every later command is attached to it.
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();			
			Connection = dataObjectFactory.CreateConnection();


		}		

		#endregion

		#region Column: _MenuID
		#region Variables
		/// <summary>
		/// Position of the MenuID column in the current result. Until SetColumnOrdinals assigns it,
		/// it keeps the int default of 0 and would read whatever column comes first.
		/// </summary>
		protected int m_MenuIDOrdinal;
		#endregion

		#region Properties

		public int MenuID
		{
			get 
			{ 
				try
				{
					// This is an unboxing cast, so it fails with InvalidCastException for DBNull
					// and for any boxed type other than exactly Int32; both cases are rethrown
					// with the same message.
					return (int)DataRecord[m_MenuIDOrdinal]; 
				}
				catch (System.InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		#endregion
		#endregion
		#region Column: _MenuName
		#region Variables
		protected int m_MenuNameOrdinal;
		#endregion

		#region Properties

		public string MenuName
		{
			get 
			{ 
				try
				{
					// DBNull cannot be cast to string, so a null MenuName ends up in the catch
					// below rather than returning null.
					return (string)DataRecord[m_MenuNameOrdinal]; 
				}
				catch (System.InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		#endregion
		#endregion
		#region Column: _Category
		#region Variables
		protected int m_CategoryOrdinal;
		#endregion

		#region Properties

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
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		#endregion
		#endregion
		#region Column: _ParentMenuID
		#region Variables
		protected int m_ParentMenuIDOrdinal;
		#endregion

		#region Properties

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
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		#endregion
		#endregion
		#region Column: _Level
		#region Variables
		protected int m_LevelOrdinal;
		#endregion

		#region Properties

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
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		#endregion
		#endregion
		#region Column: _URL
		#region Variables
		protected int m_URLOrdinal;
		#endregion

		#region Properties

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
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		#endregion
		#endregion
		#region Column: _Description
		#region Variables
		protected int m_DescriptionOrdinal;
		#endregion

		#region Properties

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
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		#endregion
		#endregion
		#region Column: _ImageListIndex
		#region Variables
		protected int m_ImageListIndexOrdinal;
		#endregion

		#region Properties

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
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		#endregion
		#endregion
		#region Column: _LastSelected
		#region Variables
		protected int m_LastSelectedOrdinal;
		#endregion

		#region Properties

		public bool LastSelected
		{
			get 
			{ 
				// This getter has no try/catch, so a DBNull here surfaces as a plain
				// InvalidCastException. This class also offers no null test for this column.
				return (bool)DataRecord[m_LastSelectedOrdinal]; 
			}
		}

		#endregion
		#endregion

		#region Methods
		




		#region SetColumnOrdinals

		/// <summary>
		/// Set the column ordinal values for the current reader
		/// </summary>
		protected override void SetColumnOrdinals()
		{
			#region Set Column Ordinal Values
			// GetOrdinal throws when a name is absent from the result. Every one of these nine
			// columns must therefore appear in whatever the command returns, including SQL written
			// by a query object in SelectByQuery.
			m_MenuIDOrdinal = DataReader.GetOrdinal("MenuID");
			m_MenuNameOrdinal = DataReader.GetOrdinal("MenuName");
			m_CategoryOrdinal = DataReader.GetOrdinal("Category");
			m_ParentMenuIDOrdinal = DataReader.GetOrdinal("ParentMenuID");
			m_LevelOrdinal = DataReader.GetOrdinal("Level");
			m_URLOrdinal = DataReader.GetOrdinal("URL");
			m_DescriptionOrdinal = DataReader.GetOrdinal("Description");
			m_ImageListIndexOrdinal = DataReader.GetOrdinal("ImageListIndex");
			m_LastSelectedOrdinal = DataReader.GetOrdinal("LastSelected");

 			#endregion
		}

		#endregion

	
		#region SelectAll

		/// <summary>
		/// Loads data into the reader from the database.  
		/// </summary>
		/// <returns>
		/// True if data was successfully retrieved from the database, or
		/// false if data could not be retrieved.
		/// </returns>
		public bool SelectAll() 
		{
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();
			// CommandSelect is overwritten on each Select call, so the reader only ever holds the
			// command from the most recent selection.
			CommandSelect = dataObjectFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_gp_qryMenuLevel2_SelectAll_SelectAll";


			// The stored procedure takes no parameters; all rows it returns are read through this
			// reader.
			return OpenReader();
		}

		#endregion

		#region SelectByQuery

		/// <summary>
		/// Loads data into the reader from the database.  
		/// </summary>
		/// <returns>
		/// True if data was successfully retrieved from the database, or
		/// false if data could not be retrieved.
		/// </returns>
		public bool SelectByQuery(Query queryDefinition)
		{
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();
			// Text type is used because the query object writes a SQL statement into the command
			// instead of naming a stored procedure.
			CommandSelect = dataObjectFactory.CreateCommand(Connection, CommandType.Text);

			#region Create Sql
			// Check for table name
			if (queryDefinition.TableName.Length == 0)
				queryDefinition.TableName = "viewgp_qryMenuLevel2_SelectAll";

			// Call method that builds query statement and sets the command text property.
			queryDefinition.BuildCommand(CommandSelect);

			return OpenReader();
 			#endregion
		}

		#endregion
	
		#region SelectByMenuID

		/// <summary>
		/// Loads data into the reader from the database.  
		/// </summary>
		/// <returns>
		/// True if data was successfully retrieved from the database, or
		/// false if data could not be retrieved.
		/// </returns>
		public bool SelectByMenuID(int MenuID) 
		{
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = dataObjectFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_gp_qryMenuLevel2_SelectAll_SelectByMenuID";
			// The integer MenuID is passed as a single typed parameter, and that parameter carries
			// the value itself rather than a source column mapping.
			CommandSelect.Parameters.Add(dataObjectFactory.CreateCommandParameter("@MenuID", OleDbType.Integer, MenuID));


			return OpenReader();
		}

		#endregion
		#region Methods
		
		#region IsMenuIDNull

		/// <summary>
		/// IsNull checks
		/// </summary>
		public bool IsMenuIDNull() 
		{
			// Uses the same ordinal as the MenuID getter, so it is only meaningful after the
			// ordinals are set and while the reader is positioned on a row. Calling it first lets
			// a caller avoid the StrongTypingException.
			return DataRecord.IsDBNull(m_MenuIDOrdinal);
		}



		#endregion
		#region IsMenuNameNull

		/// <summary>
		/// IsNull checks
		/// </summary>
		public bool IsMenuNameNull() 
		{
			return DataRecord.IsDBNull(m_MenuNameOrdinal);
		}



		#endregion
		#region IsCategoryNull

		/// <summary>
		/// IsNull checks
		/// </summary>
		public bool IsCategoryNull() 
		{
			return DataRecord.IsDBNull(m_CategoryOrdinal);
		}



		#endregion
		#region IsParentMenuIDNull

		/// <summary>
		/// IsNull checks
		/// </summary>
		public bool IsParentMenuIDNull() 
		{
			return DataRecord.IsDBNull(m_ParentMenuIDOrdinal);
		}



		#endregion
		#region IsLevelNull

		/// <summary>
		/// IsNull checks
		/// </summary>
		public bool IsLevelNull() 
		{
			return DataRecord.IsDBNull(m_LevelOrdinal);
		}



		#endregion
		#region IsURLNull

		/// <summary>
		/// IsNull checks
		/// </summary>
		public bool IsURLNull() 
		{
			return DataRecord.IsDBNull(m_URLOrdinal);
		}



		#endregion
		#region IsDescriptionNull

		/// <summary>
		/// IsNull checks
		/// </summary>
		public bool IsDescriptionNull() 
		{
			return DataRecord.IsDBNull(m_DescriptionOrdinal);
		}



		#endregion
		#region IsImageListIndexNull

		/// <summary>
		/// IsNull checks
		/// </summary>
		public bool IsImageListIndexNull() 
		{
			// Same pattern as the other null checks. Test ImageListIndex here before reading it,
			// since its getter throws on DBNull.
			return DataRecord.IsDBNull(m_ImageListIndexOrdinal);
		}



		#endregion

		#endregion

		#endregion
	}
}

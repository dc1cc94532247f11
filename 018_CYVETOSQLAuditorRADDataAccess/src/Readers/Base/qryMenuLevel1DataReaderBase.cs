/*
 * Reads menu rows (ID, name, category, parent ID, level, URL, description, image index and a
 * last-selected flag) and exposes the current row as typed properties. SelectAll, SelectByQuery
 * and SelectByMenuID each create a new command on the connection opened in the constructor, store
 * it in CommandSelect and return OpenReader's result. SetColumnOrdinals maps each column name to
 * its position, and every getter and IsXNull method indexes DataRecord by those positions. The
 * ordinals therefore have to be set for the current result before any value is read. LastSelected
 * is the only property without a null check or a wrapped exception.
 */
using System;
using System.Data;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.DataAccess;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	/// <summary>
	/// Base Class: qryMenuLevel1DataReader
	///
	/// Note: This class is a base class, do not put any customer business logic in here,
	/// any business logic should be added to the sub class of this class.
	/// </summary>
	public class qryMenuLevel1DataReaderBase : StronglyTypedDataReader
	{
    
		/// <summary>
		/// Column positions filled by SetColumnOrdinals, each 0 before that.
		/// </summary>
		protected int	m_MenuIDOrdinal;
		protected int	m_MenuNameOrdinal;
		protected int	m_CategoryOrdinal;
		protected int	m_ParentMenuIDOrdinal;
		protected int	m_LevelOrdinal;
		protected int	m_URLOrdinal;
		protected int	m_DescriptionOrdinal;
		protected int	m_ImageListIndexOrdinal;
		protected int	m_LastSelectedOrdinal;

		/// <summary>
		/// Creates the shared connection. No command or query exists until a Select method is
		/// called.
		/// </summary>
		public qryMenuLevel1DataReaderBase()
		{
			DatabaseAccessObjectFactory daoFactory = CommonFactory.CreateDataObjectFactory();
			Connection = daoFactory.CreateConnection();
            
		}






		public int MenuID
		{
			get 
			{
				try 
				{
					// Unboxing to int needs a boxed Int32. A DBNull, or a value of another integer
					// type, throws InvalidCastException here.
					return (int) DataRecord[m_MenuIDOrdinal];
				}
				catch (InvalidCastException ice)
				{ 
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ice);
				}				
			}
		}
		
		public string MenuName
		{
			get 
			{
				try 
				{
					return (string) DataRecord[m_MenuNameOrdinal];
				}
				catch (InvalidCastException ice)
				{ 
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ice);
				}				
			}
		}
		
		public string Category
		{
			get 
			{
				try 
				{
					return (string) DataRecord[m_CategoryOrdinal];
				}
				catch (InvalidCastException ice)
				{ 
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ice);
				}				
			}
		}
		
		public int ParentMenuID
		{
			get 
			{
				try 
				{
					// A null ParentMenuID ends in the wrapped exception, so IsParentMenuIDNull has
					// to be tested before reading it.
					return (int) DataRecord[m_ParentMenuIDOrdinal];
				}
				catch (InvalidCastException ice)
				{ 
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ice);
				}				
			}
		}
		
		public int Level
		{
			get 
			{
				try 
				{
					return (int) DataRecord[m_LevelOrdinal];
				}
				catch (InvalidCastException ice)
				{ 
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ice);
				}				
			}
		}
		
		public string URL
		{
			get 
			{
				try 
				{
					return (string) DataRecord[m_URLOrdinal];
				}
				catch (InvalidCastException ice)
				{ 
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ice);
				}				
			}
		}
		
		public string Description
		{
			get 
			{
				try 
				{
					return (string) DataRecord[m_DescriptionOrdinal];
				}
				catch (InvalidCastException ice)
				{ 
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ice);
				}				
			}
		}
		
		public int ImageListIndex
		{
			get 
			{
				try 
				{
					return (int) DataRecord[m_ImageListIndexOrdinal];
				}
				catch (InvalidCastException ice)
				{ 
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ice);
				}				
			}
		}
		
		public bool LastSelected
		{
			get 
			{
				// A DBNull here surfaces as a bare InvalidCastException. There is no
				// IsLastSelectedNull to check beforehand.
				return (bool) DataRecord[m_LastSelectedOrdinal];
				
			}
		}

        /// <summary>
        /// Every name must exist in the open result, or GetOrdinal throws. The procedures, the view
        /// and custom queries all have to return these nine columns.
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

        public bool SelectAll()
        {
            DatabaseAccessObjectFactory daoFactory =
                    CommonFactory.CreateDataObjectFactory();
            CommandSelect = daoFactory.CreateCommand(Connection, CommandType.StoredProcedure);
            // The command replaces any earlier one, so only this procedure runs when OpenReader is
            // called.
            CommandSelect.CommandText = "gp_qryMenuLevel1_SelectAll";


            return OpenReader();
        }
        
        /// <summary>
        /// Runs a caller-built query as command text. An empty table name is replaced with the view
        /// before the command is built.
        /// </summary>
        public bool SelectByQuery(Query queryDefinition)
        {
            DatabaseAccessObjectFactory daoFactory =
                    CommonFactory.CreateDataObjectFactory();
            CommandSelect = daoFactory.CreateCommand(Connection, CommandType.Text);

            if (queryDefinition.TableName.Length == 0)
            {
                // This assignment stays on the caller's Query object after the call.
                queryDefinition.TableName = "viewqryMenuLevel1";
            }

            queryDefinition.BuildCommand(CommandSelect);

            return OpenReader();
        }

		/// <summary>
		/// Reads one menu entry by its integer ID through a stored procedure.
		/// </summary>
		public bool SelectByMenuID(int MenuID)
		{
			DatabaseAccessObjectFactory daoFactory =
				CommonFactory.CreateDataObjectFactory();
      
			CommandSelect = daoFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_qryMenuLevel1_SelectByMenuID";

			// Passed as an integer parameter with no size, using the factory overload without a
			// length.
			CommandSelect.Parameters.Add(daoFactory.CreateCommandParameter("@MenuID",
				System.Data.OleDb.OleDbType.Integer, MenuID));

			return OpenReader();
		}


		/// <summary>
		/// The typed getters throw on DBNull instead of returning 0 or null, so these checks are
		/// the way to read nullable columns.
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
		
		/// <summary>
		/// This is the last null check; LastSelected has no counterpart.
		/// </summary>
		public bool IsImageListIndexNull()
		{
			return DataRecord.IsDBNull(m_ImageListIndexOrdinal);
		}
    }
}

/*
 * Reads rows of a menu result set through typed, read-only properties. The constructor takes a
 * connection from the shared data object factory. Each Select method builds a command on that
 * connection, stores it in CommandSelect and hands over to the inherited OpenReader, returning its
 * bool. The SetColumnOrdinals override finds each column's position by name. Every getter and null
 * check then reads the current DataRecord at that cached position, so ordinals must be set and a
 * row must be current before any value is read. Value getters turn a failed cast into
 * StrongTypingException, and the Is...Null methods let callers test a column first.
 */
#region Using Directives

using System;

using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;

using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.DataAccess;

#endregion

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
    /// <summary>
    /// Declares only the cached column positions. Connection, CommandSelect, DataReader and
    /// DataRecord are inherited members of StronglyTypedDataReader.
    /// </summary>
    public class gp_tblMenu_SelectAllDataReaderBase : StronglyTypedDataReader
    {
        #region Protected Column Ordinals

        /// <summary>
        /// Each field holds a zero-based column position written by SetColumnOrdinals. Until that
        /// runs they all keep the int default 0, so a getter called too early reads the first
        /// column of the record instead of its own.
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
        #endregion

        #region Constructors

        public  gp_tblMenu_SelectAllDataReaderBase()
        {
            // Every Select method asks the factory again, but only to make its command, which it
            // binds to this one connection. The connection made here is shared by every query this
            // reader runs.
            DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
            this.Connection = factory.CreateConnection();
        }

        #endregion

        #region Public Properties

        //-----------------------------------------------------------------
        /// <summary>
        /// Property MenuID
        /// </summary>
        //-----------------------------------------------------------------
        public System.Int32 MenuID
        {
            get
            {
                try
                {
                    // GetValue returns the column boxed as object, and the cast unboxes it. That
                    // works only if the boxed type is exactly Int32: DBNull.Value fails, and so
                    // would a boxed Int16 or Int64, each raising InvalidCastException.
                    return (System.Int32)this.DataRecord.GetValue(m_MenuIDOrdinal);
                }
                catch(InvalidCastException ex)
                {
                    // Wraps the cast failure in StrongTypingException and keeps it as the inner
                    // exception. Callers that may meet an empty MenuID should call IsMenuIDNull
                    // first rather than catch this.
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
                 }
            }
        }

        //-----------------------------------------------------------------
        /// <summary>
        /// Property MenuName
        /// </summary>
        //-----------------------------------------------------------------
        public System.String MenuName
        {
            get
            {
                try
                {
                    // A reference cast of DBNull.Value to String throws instead of giving null. An
                    // empty MenuName therefore reaches the catch below rather than coming back to
                    // the caller as null.
                    return (System.String)this.DataRecord.GetValue(m_MenuNameOrdinal);
                }
                catch(InvalidCastException ex)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
                 }
            }
        }

        //-----------------------------------------------------------------
        /// <summary>
        /// Property Category
        /// </summary>
        //-----------------------------------------------------------------
        public System.String Category
        {
            get
            {
                try
                {
                    return (System.String)this.DataRecord.GetValue(m_CategoryOrdinal);
                }
                catch(InvalidCastException ex)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
                 }
            }
        }

        //-----------------------------------------------------------------
        /// <summary>
        /// Property ParentMenuID
        /// </summary>
        //-----------------------------------------------------------------
        public System.Int32 ParentMenuID
        {
            get
            {
                try
                {
                    // A DBNull ParentMenuID makes this getter throw rather than return 0, so it
                    // can only be told apart from a real id through IsParentMenuIDNull, not by a
                    // sentinel value.
                    return (System.Int32)this.DataRecord.GetValue(m_ParentMenuIDOrdinal);
                }
                catch(InvalidCastException ex)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
                 }
            }
        }

        //-----------------------------------------------------------------
        /// <summary>
        /// Property Level
        /// </summary>
        //-----------------------------------------------------------------
        public System.Int32 Level
        {
            get
            {
                try
                {
                    return (System.Int32)this.DataRecord.GetValue(m_LevelOrdinal);
                }
                catch(InvalidCastException ex)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
                 }
            }
        }

        //-----------------------------------------------------------------
        /// <summary>
        /// Property URL
        /// </summary>
        //-----------------------------------------------------------------
        public System.String URL
        {
            get
            {
                try
                {
                    return (System.String)this.DataRecord.GetValue(m_URLOrdinal);
                }
                catch(InvalidCastException ex)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
                 }
            }
        }

        //-----------------------------------------------------------------
        /// <summary>
        /// Property Description
        /// </summary>
        //-----------------------------------------------------------------
        public System.String Description
        {
            get
            {
                try
                {
                    return (System.String)this.DataRecord.GetValue(m_DescriptionOrdinal);
                }
                catch(InvalidCastException ex)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
                 }
            }
        }

        //-----------------------------------------------------------------
        /// <summary>
        /// Property ImageListIndex
        /// </summary>
        //-----------------------------------------------------------------
        public System.Int32 ImageListIndex
        {
            get
            {
                try
                {
                    return (System.Int32)this.DataRecord.GetValue(m_ImageListIndexOrdinal);
                }
                catch(InvalidCastException ex)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
                 }
            }
        }

        //-----------------------------------------------------------------
        /// <summary>
        /// Property LastSelected
        /// </summary>
        //-----------------------------------------------------------------
        public System.Boolean LastSelected
        {
            get
            {
                // This getter has no try block, so a DBNull LastSelected escapes as a plain
                // InvalidCastException, not StrongTypingException. The null checks in this class
                // cover every column except this one.
                return (System.Boolean)this.DataRecord.GetValue(m_LastSelectedOrdinal);
            }
        }


        #endregion

        #region SetColumnOrdinals 

        /// <summary>
        /// Must run after the reader is open and before any getter, since each getter indexes
        /// DataRecord by these positions. Lookups are by column name, so the result set's column
        /// order may change freely, but a renamed or absent column makes GetOrdinal throw.
        /// </summary>
        protected override void SetColumnOrdinals()
        {
            m_MenuIDOrdinal = this.DataReader.GetOrdinal("MenuID");
            m_MenuNameOrdinal = this.DataReader.GetOrdinal("MenuName");
            m_CategoryOrdinal = this.DataReader.GetOrdinal("Category");
            m_ParentMenuIDOrdinal = this.DataReader.GetOrdinal("ParentMenuID");
            m_LevelOrdinal = this.DataReader.GetOrdinal("Level");
            m_URLOrdinal = this.DataReader.GetOrdinal("URL");
            m_DescriptionOrdinal = this.DataReader.GetOrdinal("Description");
            m_ImageListIndexOrdinal = this.DataReader.GetOrdinal("ImageListIndex");
            m_LastSelectedOrdinal = this.DataReader.GetOrdinal("LastSelected");
        }

        #endregion

        #region DataAccess Methods

        /// <summary>
        /// Each call replaces CommandSelect with a new stored-procedure command on the shared
        /// connection. No parameters are added, and the return value is whatever OpenReader
        /// reports.
        /// </summary>
        public bool SelectAll() 
        {
            DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
            this.CommandSelect = factory.CreateCommand(this.Connection, System.Data.CommandType.StoredProcedure);
            this.CommandSelect.CommandText = "gp_gp_tblMenu_SelectAll_SelectAll";

            return this.OpenReader();
        }

        /// <summary>
        /// Unlike the other selects, this one takes its SQL text from the Query object, which
        /// writes it into a Text command.
        /// </summary>
        public bool SelectByQuery(Query queryDefinition)
        {
            DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
            this.CommandSelect = factory.CreateCommand(this.Connection, System.Data.CommandType.Text);

            // An empty TableName is replaced with the view name. This changes the caller's Query
            // object, so reusing it later keeps the view name. A null queryDefinition or a null
            // TableName throws NullReferenceException here, before OpenReader is reached.
            if (queryDefinition.TableName.Length == 0)
            {
                queryDefinition.TableName = "viewgp_tblMenu_SelectAll";
            }
            // Runs after the default is applied, so the built command names a table; building
            // before it would use the empty name.
            queryDefinition.BuildCommand(this.CommandSelect);

            return this.OpenReader();
        }

        public bool SelectByMenuID(int MenuID)
        {
            DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
            this.CommandSelect = factory.CreateCommand(this.Connection, System.Data.CommandType.StoredProcedure);
            this.CommandSelect.CommandText = "gp_gp_tblMenu_SelectAll_SelectByMenuID";

            // Adds the id as an OleDb Integer parameter named @MenuID. The name has to match the
            // stored procedure's parameter for the value to bind.
            this.CommandSelect.Parameters.Add(factory.CreateCommandParameter("@MenuID", System.Data.OleDb.OleDbType.Integer, MenuID));

            return this.OpenReader();
        }
        #endregion

        #region Null Checking
        //-----------------------------------------------------------------
        /// <summary>
        /// Used to determine if current column value is DBNull
        /// </summary>
        //-----------------------------------------------------------------
        public bool IsMenuIDNull()
        {
            // Tests the current record's MenuID position for DBNull without casting, so it never
            // throws the getter's StrongTypingException. It relies on the same cached ordinal as
            // the getter.
            return this.DataRecord.IsDBNull(m_MenuIDOrdinal);
        }
        //-----------------------------------------------------------------
        /// <summary>
        /// Used to determine if current column value is DBNull
        /// </summary>
        //-----------------------------------------------------------------
        public bool IsMenuNameNull()
        {
            return this.DataRecord.IsDBNull(m_MenuNameOrdinal);
        }
        //-----------------------------------------------------------------
        /// <summary>
        /// Used to determine if current column value is DBNull
        /// </summary>
        //-----------------------------------------------------------------
        public bool IsCategoryNull()
        {
            return this.DataRecord.IsDBNull(m_CategoryOrdinal);
        }
        //-----------------------------------------------------------------
        /// <summary>
        /// Used to determine if current column value is DBNull
        /// </summary>
        //-----------------------------------------------------------------
        public bool IsParentMenuIDNull()
        {
            // Guards ParentMenuID: read the getter only when this returns false.
            return this.DataRecord.IsDBNull(m_ParentMenuIDOrdinal);
        }
        //-----------------------------------------------------------------
        /// <summary>
        /// Used to determine if current column value is DBNull
        /// </summary>
        //-----------------------------------------------------------------
        public bool IsLevelNull()
        {
            return this.DataRecord.IsDBNull(m_LevelOrdinal);
        }
        //-----------------------------------------------------------------
        /// <summary>
        /// Used to determine if current column value is DBNull
        /// </summary>
        //-----------------------------------------------------------------
        public bool IsURLNull()
        {
            return this.DataRecord.IsDBNull(m_URLOrdinal);
        }
        //-----------------------------------------------------------------
        /// <summary>
        /// Used to determine if current column value is DBNull
        /// </summary>
        //-----------------------------------------------------------------
        public bool IsDescriptionNull()
        {
            return this.DataRecord.IsDBNull(m_DescriptionOrdinal);
        }
        //-----------------------------------------------------------------
        /// <summary>
        /// Used to determine if current column value is DBNull
        /// </summary>
        //-----------------------------------------------------------------
        public bool IsImageListIndexNull()
        {
            return this.DataRecord.IsDBNull(m_ImageListIndexOrdinal);
        }

        #endregion

    }
}

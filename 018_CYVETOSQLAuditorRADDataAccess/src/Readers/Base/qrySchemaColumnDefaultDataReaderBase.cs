/*
 * Exposes a seven-column result set as typed, read-only properties over the current record. The
 * rows come either from a stored procedure or from a Query built against a view. The constructor
 * makes the connection, and each select binds a new command to it, stores it in CommandSelect and
 * returns the inherited OpenReader result. SetColumnOrdinals caches each column's position by name
 * for the getters and null checks to use. Every getter turns a failed cast into
 * StrongTypingException, and each column has a matching Is...Null test.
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
    /// Keeps only column positions itself; the connection, command and reader come from the
    /// StronglyTypedDataReader base.
    /// </summary>
    public class qrySchemaColumnDefaultDataReaderBase : StronglyTypedDataReader
    {
        #region Protected Column Ordinals

        /// <summary>
        /// Zero-based positions set by SetColumnOrdinals. All start at 0, so reading any property
        /// before that runs would read the first column.
        /// </summary>
        protected int m_TableNameOrdinal;
        protected int m_ColumnNameOrdinal;
        protected int m_NameOrdinal;
        protected int m_OwnerOrdinal;
        protected int m_CreateDateOrdinal;
        protected int m_TextOrdinal;
        protected int m_SQLScriptOrdinal;
        #endregion

        #region Constructors

        public  qrySchemaColumnDefaultDataReaderBase()
        {
            // The connection created here is the one both select methods bind their commands to;
            // neither of them opens or replaces it.
            DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
            this.Connection = factory.CreateConnection();
        }

        #endregion

        #region Public Properties

        //-----------------------------------------------------------------
        /// <summary>
        /// Property TableName
        /// </summary>
        //-----------------------------------------------------------------
        public System.String TableName
        {
            get
            {
                try
                {
                    // Unboxes the current record's value as String. DBNull.Value is not a String,
                    // so an empty TableName raises InvalidCastException, which the catch turns
                    // into StrongTypingException.
                    return (System.String)this.DataRecord.GetValue(m_TableNameOrdinal);
                }
                catch(InvalidCastException ex)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
                 }
            }
        }

        //-----------------------------------------------------------------
        /// <summary>
        /// Property ColumnName
        /// </summary>
        //-----------------------------------------------------------------
        public System.String ColumnName
        {
            get
            {
                try
                {
                    return (System.String)this.DataRecord.GetValue(m_ColumnNameOrdinal);
                }
                catch(InvalidCastException ex)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
                 }
            }
        }

        //-----------------------------------------------------------------
        /// <summary>
        /// Property Name
        /// </summary>
        //-----------------------------------------------------------------
        public System.String Name
        {
            get
            {
                try
                {
                    return (System.String)this.DataRecord.GetValue(m_NameOrdinal);
                }
                catch(InvalidCastException ex)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
                 }
            }
        }

        //-----------------------------------------------------------------
        /// <summary>
        /// Property Owner
        /// </summary>
        //-----------------------------------------------------------------
        public System.String Owner
        {
            get
            {
                try
                {
                    return (System.String)this.DataRecord.GetValue(m_OwnerOrdinal);
                }
                catch(InvalidCastException ex)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
                 }
            }
        }

        //-----------------------------------------------------------------
        /// <summary>
        /// Property CreateDate
        /// </summary>
        //-----------------------------------------------------------------
        public System.DateTime CreateDate
        {
            get
            {
                try
                {
                    // DateTime is a value type, so the cast needs exactly a boxed DateTime. A
                    // DBNull CreateDate cannot become default(DateTime) here and lands in the
                    // catch instead.
                    return (System.DateTime)this.DataRecord.GetValue(m_CreateDateOrdinal);
                }
                catch(InvalidCastException ex)
                {
                    // The original cast error is kept as InnerException. Use IsCreateDateNull
                    // beforehand when the column can be empty.
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
                 }
            }
        }

        //-----------------------------------------------------------------
        /// <summary>
        /// Property Text
        /// </summary>
        //-----------------------------------------------------------------
        public System.String Text
        {
            get
            {
                try
                {
                    return (System.String)this.DataRecord.GetValue(m_TextOrdinal);
                }
                catch(InvalidCastException ex)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
                 }
            }
        }

        //-----------------------------------------------------------------
        /// <summary>
        /// Property SQLScript
        /// </summary>
        //-----------------------------------------------------------------
        public System.String SQLScript
        {
            get
            {
                try
                {
                    return (System.String)this.DataRecord.GetValue(m_SQLScriptOrdinal);
                }
                catch(InvalidCastException ex)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
                 }
            }
        }


        #endregion

        #region SetColumnOrdinals 

        /// <summary>
        /// Maps each column name to its position in the open DataReader; for example, a result set
        /// whose third column is Name gives m_NameOrdinal 2. A name absent from the result set
        /// makes GetOrdinal throw, so whichever source was queried has to return all seven columns.
        /// </summary>
        protected override void SetColumnOrdinals()
        {
            m_TableNameOrdinal = this.DataReader.GetOrdinal("TableName");
            m_ColumnNameOrdinal = this.DataReader.GetOrdinal("ColumnName");
            m_NameOrdinal = this.DataReader.GetOrdinal("Name");
            m_OwnerOrdinal = this.DataReader.GetOrdinal("Owner");
            m_CreateDateOrdinal = this.DataReader.GetOrdinal("CreateDate");
            m_TextOrdinal = this.DataReader.GetOrdinal("Text");
            m_SQLScriptOrdinal = this.DataReader.GetOrdinal("SQLScript");
        }

        #endregion

        #region DataAccess Methods

        /// <summary>
        /// Takes no parameters and builds a fresh stored-procedure command on each call,
        /// overwriting any earlier CommandSelect.
        /// </summary>
        public bool SelectAll() 
        {
            DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
            this.CommandSelect = factory.CreateCommand(this.Connection, System.Data.CommandType.StoredProcedure);
            this.CommandSelect.CommandText = "gp_qrySchemaColumnDefault_SelectAll";

            return this.OpenReader();
        }

        /// <summary>
        /// Builds plain SQL text from the Query instead of calling a stored procedure.
        /// </summary>
        public bool SelectByQuery(Query queryDefinition)
        {
            DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
            this.CommandSelect = factory.CreateCommand(this.Connection, System.Data.CommandType.Text);

            // Only an empty string triggers the default view name, and the assignment sticks to
            // the caller's Query object. A null TableName or a null queryDefinition throws
            // NullReferenceException on this line.
            if (queryDefinition.TableName.Length == 0)
            {
                queryDefinition.TableName = "viewqrySchemaColumnDefault";
            }
            // Fills CommandSelect from the query definition. It has to follow the default so that
            // the view name is part of the built command.
            queryDefinition.BuildCommand(this.CommandSelect);

            return this.OpenReader();
        }
        #endregion

        #region Null Checking
        //-----------------------------------------------------------------
        /// <summary>
        /// Used to determine if current column value is DBNull
        /// </summary>
        //-----------------------------------------------------------------
        public bool IsTableNameNull()
        {
            // Checks the current record at the cached ordinal for DBNull. It does not cast, so it
            // is the non-throwing way to test before reading TableName.
            return this.DataRecord.IsDBNull(m_TableNameOrdinal);
        }
        //-----------------------------------------------------------------
        /// <summary>
        /// Used to determine if current column value is DBNull
        /// </summary>
        //-----------------------------------------------------------------
        public bool IsColumnNameNull()
        {
            return this.DataRecord.IsDBNull(m_ColumnNameOrdinal);
        }
        //-----------------------------------------------------------------
        /// <summary>
        /// Used to determine if current column value is DBNull
        /// </summary>
        //-----------------------------------------------------------------
        public bool IsNameNull()
        {
            return this.DataRecord.IsDBNull(m_NameOrdinal);
        }
        //-----------------------------------------------------------------
        /// <summary>
        /// Used to determine if current column value is DBNull
        /// </summary>
        //-----------------------------------------------------------------
        public bool IsOwnerNull()
        {
            return this.DataRecord.IsDBNull(m_OwnerOrdinal);
        }
        //-----------------------------------------------------------------
        /// <summary>
        /// Used to determine if current column value is DBNull
        /// </summary>
        //-----------------------------------------------------------------
        public bool IsCreateDateNull()
        {
            // True here means the CreateDate getter would throw rather than return a date.
            return this.DataRecord.IsDBNull(m_CreateDateOrdinal);
        }
        //-----------------------------------------------------------------
        /// <summary>
        /// Used to determine if current column value is DBNull
        /// </summary>
        //-----------------------------------------------------------------
        public bool IsTextNull()
        {
            return this.DataRecord.IsDBNull(m_TextOrdinal);
        }
        //-----------------------------------------------------------------
        /// <summary>
        /// Used to determine if current column value is DBNull
        /// </summary>
        //-----------------------------------------------------------------
        public bool IsSQLScriptNull()
        {
            // Each of the seven columns here has both a throwing getter and a matching null check,
            // so any value can be tested before it is read.
            return this.DataRecord.IsDBNull(m_SQLScriptOrdinal);
        }

        #endregion

    }
}

/*
 * Reads rows that describe standard columns (ID, name, data type, length, default, description and
 * two flags) and exposes each one as a typed property on a StronglyTypedDataReader. The
 * constructor gets a connection from the common data-object factory. Each Select method then
 * builds a fresh command on that connection, either naming a stored procedure or letting a Query
 * object write the text, and returns the bool from the base OpenReader. SetColumnOrdinals caches
 * the column positions, and every getter and Is...Null check indexes the current record through
 * them.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
    using System;
    using System.Data;
    using System.Data.OleDb;
    using global::RAD.AppFramework.Data;
    using global::RAD.AppFramework.QueryObjects;
    using CYVETO.SQLAuditor.RAD.Common;

    public class gp_tblOptionStandardColumns_SelectAllDataReaderBase : StronglyTypedDataReader
    {
        // Fields
        protected int m_AllowNullsOrdinal;
        protected int m_ColumnIDOrdinal;
        protected int m_ColumnNameOrdinal;
        protected int m_DataLengthOrdinal;
        protected int m_DatatypeOrdinal;
        protected int m_DefaultValueOrdinal;
        protected int m_DescriptionOrdinal;
        protected int m_WithCheckOrdinal;

        // Methods
        public gp_tblOptionStandardColumns_SelectAllDataReaderBase()
        {
            // The connection is made once here and shared by every command the Select methods
            // build. No command exists until one of them runs.
            base.Connection = CommonFactory.CreateDataObjectFactory().CreateConnection();
        }

        /// <summary>
        /// Call this before ColumnName when the column may be empty: that getter never returns null
        /// and throws on DBNull.
        /// </summary>
        public bool IsColumnNameNull()
        {
            return base.DataRecord.IsDBNull(this.m_ColumnNameOrdinal);
        }

        public bool IsDatatypeNull()
        {
            return base.DataRecord.IsDBNull(this.m_DatatypeOrdinal);
        }

        public bool IsDataLengthNull()
        {
            return base.DataRecord.IsDBNull(this.m_DataLengthOrdinal);
        }

        public bool IsDefaultValueNull()
        {
            return base.DataRecord.IsDBNull(this.m_DefaultValueOrdinal);
        }

        public bool IsDescriptionNull()
        {
            return base.DataRecord.IsDBNull(this.m_DescriptionOrdinal);
        }

        /// <summary>
        /// Columns are found by name, so their order in the result set does not matter. All eight
        /// names must be present, though, or the lookup fails.
        /// </summary>
        protected override void SetColumnOrdinals()
        {
            this.m_ColumnIDOrdinal = base.DataReader.GetOrdinal("ColumnID");
            this.m_ColumnNameOrdinal = base.DataReader.GetOrdinal("ColumnName");
            this.m_DatatypeOrdinal = base.DataReader.GetOrdinal("Datatype");
            this.m_DefaultValueOrdinal = base.DataReader.GetOrdinal("DefaultValue");
            this.m_AllowNullsOrdinal = base.DataReader.GetOrdinal("AllowNulls");
            this.m_DescriptionOrdinal = base.DataReader.GetOrdinal("Description");
            this.m_WithCheckOrdinal = base.DataReader.GetOrdinal("WithCheck");
            this.m_DataLengthOrdinal = base.DataReader.GetOrdinal("DataLength");
        }

        /// <summary>
        /// This replaces any earlier CommandSelect with a parameterless stored-procedure command.
        /// The result is whatever the base OpenReader reports.
        /// </summary>
        public bool SelectAll()
        {
            base.CommandSelect = CommonFactory.CreateDataObjectFactory().CreateCommand(base.Connection, System.Data.CommandType.StoredProcedure);
            base.CommandSelect.CommandText = "gp_gp_tblOptionStandardColumns_SelectAll_SelectAll";
            return base.OpenReader();
        }

        public bool SelectByColumnID(int ColumnID)
        {
            base.CommandSelect = CommonFactory.CreateDataObjectFactory().CreateCommand(base.Connection, System.Data.CommandType.StoredProcedure);
            base.CommandSelect.CommandText = "gp_gp_tblOptionStandardColumns_SelectAll_SelectByColumnID";
            // ColumnID goes in as an OleDb Integer named @ColumnID; for example,
            // SelectByColumnID(7) runs the procedure with @ColumnID = 7.
            base.CommandSelect.Parameters.Add(CommonFactory.CreateDataObjectFactory().CreateCommandParameter("@ColumnID", OleDbType.Integer, ColumnID));
            return base.OpenReader();
        }

        public bool SelectByQuery(Query queryDefinition)
        {
            // The command type is Text rather than StoredProcedure because its body is left to
            // queryDefinition.BuildCommand.
            base.CommandSelect = CommonFactory.CreateDataObjectFactory().CreateCommand(base.Connection, System.Data.CommandType.Text);
            // Only an empty TableName falls back to the view. A null TableName or a null
            // queryDefinition throws here, since Length is read directly.
            if (queryDefinition.TableName.Length == 0)
            {
                queryDefinition.TableName = "viewgp_tblOptionStandardColumns_SelectAll";
            }
            queryDefinition.BuildCommand(base.CommandSelect);
            return base.OpenReader();
        }

        // Properties
        public bool AllowNulls
        {
            get
            {
                // This getter has no try/catch and no matching Is...Null method, so a DBNull
                // surfaces as the raw InvalidCastException from the unbox.
                return (bool) base.DataRecord[this.m_AllowNullsOrdinal];
            }
        }

        public int ColumnID
        {
            get
            {
                return (int) base.DataRecord[this.m_ColumnIDOrdinal];
            }
        }

        public string ColumnName
        {
            get
            {
                try
                {
                    // A DBNull value fails the string cast, and the catch rethrows it as
                    // StrongTypingException with the original kept as the inner exception.
                    return (string) base.DataRecord[this.m_ColumnNameOrdinal];
                }
                catch (InvalidCastException exception)
                {
                    throw new StrongTypingException("Cannot get value because it is DBNull.", exception);
                }
            }
        }

        public int DataLength
        {
            get
            {
                try
                {
                    // The unbox needs a value boxed exactly as Int32. Any InvalidCastException,
                    // whether from DBNull or from another numeric type, becomes a
                    // StrongTypingException carrying the DBNull message.
                    return (int) base.DataRecord[this.m_DataLengthOrdinal];
                }
                catch (InvalidCastException exception)
                {
                    throw new StrongTypingException("Cannot get value because it is DBNull.", exception);
                }
            }
        }

        public string Datatype
        {
            get
            {
                try
                {
                    return (string) base.DataRecord[this.m_DatatypeOrdinal];
                }
                catch (InvalidCastException exception)
                {
                    throw new StrongTypingException("Cannot get value because it is DBNull.", exception);
                }
            }
        }

        public string DefaultValue
        {
            get
            {
                try
                {
                    return (string) base.DataRecord[this.m_DefaultValueOrdinal];
                }
                catch (InvalidCastException exception)
                {
                    throw new StrongTypingException("Cannot get value because it is DBNull.", exception);
                }
            }
        }

        public string Description
        {
            get
            {
                try
                {
                    return (string) base.DataRecord[this.m_DescriptionOrdinal];
                }
                catch (InvalidCastException exception)
                {
                    throw new StrongTypingException("Cannot get value because it is DBNull.", exception);
                }
            }
        }

        public bool WithCheck
        {
            get
            {
                // Like AllowNulls, this is an unguarded unbox to bool.
                return (bool) base.DataRecord[this.m_WithCheckOrdinal];
            }
        }
    }
}

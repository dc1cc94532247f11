/*
 * Reads tblOptionStandardColumns rows forward-only and exposes each column of the current row as a
 * typed property. Each Select method builds a command on the connection created in the
 * constructor, stores it in CommandSelect and returns the result of OpenReader. SetColumnOrdinals
 * records each column's position by name, and the properties index DataRecord by those positions,
 * so the ordinals must be set before any property is read. For nullable columns, the property
 * throws StrongTypingException on DBNull, and a matching Is...Null method lets callers check
 * first. ColumnID, AllowNulls and WithCheck have neither the guard nor a null check.
 */
using System;
using System.Data;
using System.Data.SqlTypes;
using System.Data.OleDb;
using System.EnterpriseServices;
using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
    /// <summary>
    /// Base class for tblOptionStandardColumns data retrieval.
    /// </summary>
    /// <remarks>
    /// Inherited from StronglyTypedDataReader to provide convenient access to column metadata.
    /// Also provides strongly-typed access to the data record
    /// </remarks>
    public class tblOptionStandardColumnsDataReaderBase : global::RAD.AppFramework.Data.StronglyTypedDataReader
    {
        /// <summary>
        /// Positions are looked up by name once per result set, so each property read indexes by
        /// number instead of searching by name.
        /// </summary>
        protected int m_ColumnIDOrdinal;   // Column Ordinal cache
        protected int m_ColumnNameOrdinal;   // Column Ordinal cache
        protected int m_DatatypeOrdinal;   // Column Ordinal cache
        protected int m_DefaultValueOrdinal;   // Column Ordinal cache
        protected int m_AllowNullsOrdinal;   // Column Ordinal cache
        protected int m_DescriptionOrdinal;   // Column Ordinal cache
        protected int m_WithCheckOrdinal;   // Column Ordinal cache
        protected int m_DataLengthOrdinal;   // Column Ordinal cache
        /// <summary>
        /// The connection is created once here; every Select method builds its command on it.
        /// </summary>
        public tblOptionStandardColumnsDataReaderBase() : base()
        {
            DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
            Connection = factory.CreateConnection();
        }

        #region Data Properties

        public int ColumnID
        {
            get
            {
                // There is no try/catch and no IsColumnIDNull method, so a DBNull here raises a
                // plain InvalidCastException.
                return (int)DataRecord[m_ColumnIDOrdinal];
            }
		}

        public string ColumnName
        {
            get
            {
                // Casting DBNull.Value to string throws InvalidCastException. That exception is
                // rewrapped as StrongTypingException, with the original kept as its inner
                // exception.
                try
                {
                    return (string)DataRecord[m_ColumnNameOrdinal];
                }
                catch (InvalidCastException e)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
                }
            }
        }

        public string Datatype
        {
            get
            {
                try
                {
                    return (string)DataRecord[m_DatatypeOrdinal];
                }
                catch (InvalidCastException e)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
                }
            }
        }

        public string DefaultValue
        {
            get
            {
                try
                {
                    return (string)DataRecord[m_DefaultValueOrdinal];
                }
                catch (InvalidCastException e)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
                }
            }
        }

        /// <summary>
        /// Unguarded like ColumnID: there is no null check, and DBNull surfaces as
        /// InvalidCastException.
        /// </summary>
        public bool AllowNulls
        {
            get
            {
                return (bool)DataRecord[m_AllowNullsOrdinal];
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
                catch (InvalidCastException e)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
                }
            }
        }

        public bool WithCheck
        {
            get
            {
                // WithCheck is read the same way as AllowNulls, with no guard and no null check.
                return (bool)DataRecord[m_WithCheckOrdinal];
            }
		}

        public int DataLength
        {
            get
            {
                try
                {
                    // An int column with the DBNull guard; call IsDataLengthNull first to avoid
                    // the exception.
                    return (int)DataRecord[m_DataLengthOrdinal];
                }
                catch (InvalidCastException e)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
                }
            }
        }
        #endregion        

        #region SetColumnOrdinals
        /// <summary>
        /// GetOrdinal throws IndexOutOfRangeException if a column name is missing from the result
        /// set, so every query used here must return all eight columns.
        /// </summary>
        protected override void SetColumnOrdinals() 
        {
            m_ColumnIDOrdinal = DataReader.GetOrdinal("ColumnID");
            m_ColumnNameOrdinal = DataReader.GetOrdinal("ColumnName");
            m_DatatypeOrdinal = DataReader.GetOrdinal("Datatype");
            m_DefaultValueOrdinal = DataReader.GetOrdinal("DefaultValue");
            m_AllowNullsOrdinal = DataReader.GetOrdinal("AllowNulls");
            m_DescriptionOrdinal = DataReader.GetOrdinal("Description");
            m_WithCheckOrdinal = DataReader.GetOrdinal("WithCheck");
            m_DataLengthOrdinal = DataReader.GetOrdinal("DataLength");
        }
        #endregion


        #region Data Select Methods
        /// <summary>
        /// Opens the Select All command and opens the data reader for reading.
        /// </summary>
        /// <returns>True if data was found, otherwise false.</returns>
        public bool SelectAll() 
        {
            DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
            // CommandSelect is replaced on every call, so only the most recent select is the one
            // OpenReader runs.
            CommandSelect = factory.CreateCommand(Connection, CommandType.StoredProcedure);
            CommandSelect.CommandText = "gp_tblOptionStandardColumns_SelectAll";

            
            // Returns true only if the reader found data, so callers can tell an empty result from
            // a loaded one.
            return OpenReader();        
        }
        
        /// <summary>
        /// Opens the Select By Query command and opens the data reader for reading.
        /// </summary>
        /// <returns>True if data was found, otherwise false.</returns>
        public bool SelectByQuery(global::RAD.AppFramework.QueryObjects.Query queryDefinition) 
        {
            DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
            // The query object writes the command text, so the command type is Text rather than
            // StoredProcedure.
            CommandSelect = factory.CreateCommand(Connection, CommandType.Text);
            // An empty table name defaults to the view viewtblOptionStandardColumns, not the base
            // table. This changes the caller's query object.
            if (queryDefinition.TableName.Length == 0)
            {
                queryDefinition.TableName = "viewtblOptionStandardColumns";
            }
                queryDefinition.BuildCommand(CommandSelect);
            
            return OpenReader();
        }
        
        /// <summary>
        /// Opens the Select By ColumnID command and opens the data reader for reading.
        /// </summary>
        /// <returns>True if data was found, otherwise false.</returns>
        public bool SelectByColumnID(int ColumnID) 
        {
            DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
            CommandSelect = factory.CreateCommand(Connection, CommandType.StoredProcedure);
            CommandSelect.CommandText = "gp_tblOptionStandardColumns_SelectByColumnID";

            // The column ID is passed as an integer value rather than bound to a row column.
            CommandSelect.Parameters.Add(factory.CreateCommandParameter("@ColumnID", OleDbType.Integer, ColumnID));

            return OpenReader();
        }
        #endregion

        #region IsNull Methods
        public bool IsColumnNameNull()
        {
            // Checks the current row only; call this before reading ColumnName, whose getter
            // throws on DBNull.
            return DataRecord.IsDBNull(m_ColumnNameOrdinal);
        }

        public bool IsDatatypeNull()
        {
            return DataRecord.IsDBNull(m_DatatypeOrdinal);
        }

        public bool IsDefaultValueNull()
        {
            return DataRecord.IsDBNull(m_DefaultValueOrdinal);
        }

        public bool IsDescriptionNull()
        {
            return DataRecord.IsDBNull(m_DescriptionOrdinal);
        }

        public bool IsDataLengthNull()
        {
            // DataLength is the only int column here with a null check; ColumnID has none.
            return DataRecord.IsDBNull(m_DataLengthOrdinal);
        }
		#endregion
    }
}

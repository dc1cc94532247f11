/*
 * Reads stored-procedure schema rows forward-only and exposes each column of the current row as a
 * typed property. Each Select method builds a command on the connection created in the
 * constructor, stores it in CommandSelect and returns the result of OpenReader. SetColumnOrdinals
 * must run before any property is read, because the properties index DataRecord by the positions
 * it records. ID, Name, Owner, CreateDate and SQLScript throw StrongTypingException on DBNull and
 * each has an Is...Null check. Encrypted and StartUp have neither.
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
    /// Base class for viewschemaStoredProcedures data retrieval.
    /// </summary>
    /// <remarks>
    /// Inherited from StronglyTypedDataReader to provide convenient access to column metadata.
    /// Also provides strongly-typed access to the data record
    /// </remarks>
    public class viewschemaStoredProceduresDataReaderBase : global::RAD.AppFramework.Data.StronglyTypedDataReader
    {
        /// <summary>
        /// Each field holds a column position found by name once per result set, so property reads
        /// skip the name lookup.
        /// </summary>
        protected int m_IDOrdinal;   // Column Ordinal cache
        protected int m_NameOrdinal;   // Column Ordinal cache
        protected int m_OwnerOrdinal;   // Column Ordinal cache
        protected int m_CreateDateOrdinal;   // Column Ordinal cache
        protected int m_EncryptedOrdinal;   // Column Ordinal cache
        protected int m_StartUpOrdinal;   // Column Ordinal cache
        protected int m_SQLScriptOrdinal;   // Column Ordinal cache
        /// <summary>
        /// The connection is created once here; SelectAll, SelectByQuery and SelectByID all build
        /// their commands on it.
        /// </summary>
        public viewschemaStoredProceduresDataReaderBase() : base()
        {
            DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
            Connection = factory.CreateConnection();
        }

        #region Data Properties

        public int ID
        {
            get
            {
                try
                {
                    // Unlike ColumnID in the options reader, this ID is guarded: DBNull becomes
                    // StrongTypingException, and IsIDNull lets callers check first.
                    return (int)DataRecord[m_IDOrdinal];
                }
                catch (InvalidCastException e)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
                }
            }
        }

        public string Name
        {
            get
            {
                try
                {
                    return (string)DataRecord[m_NameOrdinal];
                }
                catch (InvalidCastException e)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
                }
            }
        }

        public string Owner
        {
            get
            {
                try
                {
                    return (string)DataRecord[m_OwnerOrdinal];
                }
                catch (InvalidCastException e)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
                }
            }
        }

        public DateTime CreateDate
        {
            get
            {
                try
                {
                    // Unboxing DBNull.Value to DateTime throws InvalidCastException, which is
                    // rewrapped here; use IsCreateDateNull to avoid the exception.
                    return (DateTime)DataRecord[m_CreateDateOrdinal];
                }
                catch (InvalidCastException e)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
                }
            }
        }

        public bool Encrypted
        {
            get
            {
                // There is no guard and no null check, so a DBNull here raises a plain
                // InvalidCastException.
                return (bool)DataRecord[m_EncryptedOrdinal];
            }
		}

        public bool StartUp
        {
            get
            {
                // StartUp is read the same way as Encrypted, with no guard and no null check.
                return (bool)DataRecord[m_StartUpOrdinal];
            }
		}

        public string SQLScript
        {
            get
            {
                try
                {
                    return (string)DataRecord[m_SQLScriptOrdinal];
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
        /// If any of these seven names is missing from the result set, GetOrdinal throws
        /// IndexOutOfRangeException, so every select here must return all of them.
        /// </summary>
        protected override void SetColumnOrdinals() 
        {
            m_IDOrdinal = DataReader.GetOrdinal("ID");
            m_NameOrdinal = DataReader.GetOrdinal("Name");
            m_OwnerOrdinal = DataReader.GetOrdinal("Owner");
            m_CreateDateOrdinal = DataReader.GetOrdinal("CreateDate");
            m_EncryptedOrdinal = DataReader.GetOrdinal("Encrypted");
            m_StartUpOrdinal = DataReader.GetOrdinal("StartUp");
            m_SQLScriptOrdinal = DataReader.GetOrdinal("SQLScript");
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
            // This replaces any earlier CommandSelect; only the latest command is opened by
            // OpenReader.
            CommandSelect = factory.CreateCommand(Connection, CommandType.StoredProcedure);
            CommandSelect.CommandText = "gp_viewschemaStoredProcedures_SelectAll";

            
            return OpenReader();        
        }
        
        /// <summary>
        /// Opens the Select By Query command and opens the data reader for reading.
        /// </summary>
        /// <returns>True if data was found, otherwise false.</returns>
        public bool SelectByQuery(global::RAD.AppFramework.QueryObjects.Query queryDefinition) 
        {
            DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
            // The query object writes the SQL itself, so the command type is Text.
            CommandSelect = factory.CreateCommand(Connection, CommandType.Text);
            // An empty table name defaults to viewviewschemaStoredProcedures. This changes the
            // caller's query object, so the default stays set on reuse.
            if (queryDefinition.TableName.Length == 0)
            {
                queryDefinition.TableName = "viewviewschemaStoredProcedures";
            }
                // BuildCommand must run after the table name is settled, because the name is part
                // of the command text it writes.
                queryDefinition.BuildCommand(CommandSelect);
            
            return OpenReader();
        }
        
        /// <summary>
        /// Opens the Select By ID command and opens the data reader for reading.
        /// </summary>
        /// <returns>True if data was found, otherwise false.</returns>
        public bool SelectByID(int ID) 
        {
            DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
            CommandSelect = factory.CreateCommand(Connection, CommandType.StoredProcedure);
            CommandSelect.CommandText = "gp_viewschemaStoredProcedures_SelectByID";

            // The ID is passed as an integer value rather than bound to a row column.
            CommandSelect.Parameters.Add(factory.CreateCommandParameter("@ID", OleDbType.Integer, ID));

            // Returns whether the reader found data; a false result means no row matched the given
            // ID.
            return OpenReader();
        }
        #endregion

        #region IsNull Methods
        public bool IsIDNull()
        {
            // Checks the current row only; call this before reading ID, whose getter throws on
            // DBNull.
            return DataRecord.IsDBNull(m_IDOrdinal);
        }

        public bool IsNameNull()
        {
            return DataRecord.IsDBNull(m_NameOrdinal);
        }

        public bool IsOwnerNull()
        {
            return DataRecord.IsDBNull(m_OwnerOrdinal);
        }

        public bool IsCreateDateNull()
        {
            // Checks the current row only; call this before reading CreateDate.
            return DataRecord.IsDBNull(m_CreateDateOrdinal);
        }

        public bool IsSQLScriptNull()
        {
            // Checks the current row only; call this before reading SQLScript, whose getter throws
            // on DBNull.
            return DataRecord.IsDBNull(m_SQLScriptOrdinal);
        }
		#endregion
    }
}

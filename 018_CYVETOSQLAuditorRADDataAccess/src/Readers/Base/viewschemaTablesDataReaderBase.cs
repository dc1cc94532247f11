using System;
using System.Data;
using System.Data.SqlClient;
using System.Data.OleDb;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	///<summary>
	/// Base class for the <see cref="viewschemaTablesDataReader"/> class.
	///</summary>
	public class viewschemaTablesDataReaderBase : StronglyTypedDataReader
	{	
		#region Fields
		
		/// <summary>
		///	Zero-based ordinal for accessing the Owner column.
		/// </summary>
		protected int m_OwnerOrdinal;
	
		/// <summary>
		///	Zero-based ordinal for accessing the Name column.
		/// </summary>
		protected int m_NameOrdinal;
	
		/// <summary>
		///	Zero-based ordinal for accessing the ID column.
		/// </summary>
		protected int m_IDOrdinal;
	
		/// <summary>
		///	Zero-based ordinal for accessing the CreateDate column.
		/// </summary>
		protected int m_CreateDateOrdinal;
	
		/// <summary>
		///	Zero-based ordinal for accessing the DataSpaceUsed column.
		/// </summary>
		protected int m_DataSpaceUsedOrdinal;
	
		/// <summary>
		///	Zero-based ordinal for accessing the Rows column.
		/// </summary>
		protected int m_RowsOrdinal;
	
		/// <summary>
		///	Zero-based ordinal for accessing the SQLScript column.
		/// </summary>
		protected int m_SQLScriptOrdinal;
	
		#endregion ColumnOrdinals

		#region Constructors
		
		/// <summary>
		/// Default public constructor for creating an instance of the <see cref="viewschemaTablesDataReaderBase" /> class.
		/// </summary>
		public viewschemaTablesDataReaderBase()
		{
      // Each reader creates its own connection here instead of taking a shared one.
      DatabaseAccessObjectFactory objDataFactory = CommonFactory.CreateDataObjectFactory();
      this.Connection = objDataFactory.CreateConnection();
		}
		
		#endregion

	
		#region Data Access Properties
		/// <summary>
		/// Type safe accessor to retrieve the <c>Owner</c> field.
		/// </summary>
		public String Owner 
		{
			get 
			{
				try 
				{ 
					// A DBNull value fails this cast and comes back as a StrongTypingException;
					// callers should check IsOwnerNull first.
					return (string) DataRecord[m_OwnerOrdinal]; 
				}
				catch (InvalidCastException exCast) 
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", exCast);
				}
			}
		}	
		
		/// <summary>
		/// Type safe accessor to retrieve the <c>Name</c> field.
		/// </summary>
		public String Name 
		{
			get 
			{
				try 
				{ 
					return (string) DataRecord[m_NameOrdinal]; 
				}
				catch (InvalidCastException exCast) 
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", exCast);
				}
			}
		}	
		
		/// <summary>
		/// Type safe accessor to retrieve the <c>ID</c> field.
		/// </summary>
		public int ID 
		{
			get 
			{
				try 
				{ 
					// ID, DataSpaceUsed and Rows are unboxed directly to int, so a column of any
					// other numeric type also throws here, and the message will still say DBNull.
					return (int) DataRecord[m_IDOrdinal]; 
				}
				catch (InvalidCastException exCast) 
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", exCast);
				}
			}
		}	
		
		/// <summary>
		/// Type safe accessor to retrieve the <c>CreateDate</c> field.
		/// </summary>
		public DateTime CreateDate 
		{
			get 
			{
				try 
				{ 
					// A CreateDate value that is not a DateTime, including DBNull, is reported as
					// a StrongTypingException.
					return (DateTime) DataRecord[m_CreateDateOrdinal]; 
				}
				catch (InvalidCastException exCast) 
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", exCast);
				}
			}
		}	
		
		/// <summary>
		/// Type safe accessor to retrieve the <c>DataSpaceUsed</c> field.
		/// </summary>
		public int DataSpaceUsed 
		{
			get 
			{
				try 
				{ 
					return (int) DataRecord[m_DataSpaceUsedOrdinal]; 
				}
				catch (InvalidCastException exCast) 
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", exCast);
				}
			}
		}	
		
		/// <summary>
		/// Type safe accessor to retrieve the <c>Rows</c> field.
		/// </summary>
		public int Rows 
		{
			get 
			{
				try 
				{ 
					return (int) DataRecord[m_RowsOrdinal]; 
				}
				catch (InvalidCastException exCast) 
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", exCast);
				}
			}
		}	
		
		/// <summary>
		/// Type safe accessor to retrieve the <c>SQLScript</c> field.
		/// </summary>
		public String SQLScript 
		{
			get 
			{
				try 
				{ 
					return (string) DataRecord[m_SQLScriptOrdinal]; 
				}
				catch (InvalidCastException exCast) 
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", exCast);
				}
			}
		}	
		
		#endregion

        #region Methods

        /// <summary>
        /// This method sets the column ordinals of the columns in the current <see cref="Data.DataRecord" />
        /// and is called by the base <see cref="DataReader" /> class.
        /// </summary>
        protected override void SetColumnOrdinals()
        {
            // GetOrdinal throws if a column is missing, so every one of these seven column names
            // must be present in each result set the reader opens.
            m_OwnerOrdinal = DataReader.GetOrdinal("Owner");
            m_NameOrdinal = DataReader.GetOrdinal("Name");
            m_IDOrdinal = DataReader.GetOrdinal("ID");
            m_CreateDateOrdinal = DataReader.GetOrdinal("CreateDate");
            m_DataSpaceUsedOrdinal = DataReader.GetOrdinal("DataSpaceUsed");
            m_RowsOrdinal = DataReader.GetOrdinal("Rows");
            m_SQLScriptOrdinal = DataReader.GetOrdinal("SQLScript");
		}

		/// <summary>
		/// Implementation of the SelectAll call, which makes the call to the database through 
		/// the stored procedure <c>gp_viewschemaTables_SelectAll</c>.
		/// </summary>
		public bool SelectAll()
		{
			// A new factory is created on every call, but the command is bound to this reader's
			// own connection.
			DatabaseAccessObjectFactory objDataFactory = CommonFactory.CreateDataObjectFactory();
		
			// Execute the appropriate SQL
			CommandSelect = objDataFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			// Any earlier CommandSelect is replaced, so only the most recent select is kept.
			CommandSelect.CommandText = "gp_viewschemaTables_SelectAll";

			return OpenReader();
		}

		/// <summary>
		/// Implementation of the <see cref="DataReader.SelectByQuery"/> method, making use of the supplied <see cref="Query" /> object. 
		/// </summary>
		public bool SelectByQuery(Query queryDefinition)
		{
			DatabaseAccessObjectFactory objDataFactory = CommonFactory.CreateDataObjectFactory();
		
			// Execute the appropriate SQL
			CommandSelect = objDataFactory.CreateCommand(Connection, CommandType.Text);
			// No null check is made here, so a null queryDefinition throws a
			// NullReferenceException instead of an ArgumentNullException.
			if(queryDefinition.TableName.Length == 0)
				queryDefinition.TableName = "viewviewschemaTables";

			// The Query writes its SQL text into the Text command, which is why CommandType.Text
			// is used above.
			queryDefinition.BuildCommand(CommandSelect);

			return OpenReader();
		}

		public bool SelectByOwnerAndName(string Owner, string Name)
		{
			DatabaseAccessObjectFactory objDataFactory = CommonFactory.CreateDataObjectFactory();

			// Execute the appropriate SQL
			CommandSelect = objDataFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_viewschemaTables_SelectByOwnerAndName";

			// Owner and Name are both declared as VarWChar of 255 characters, matching the length
			// used by the adapter parameters.
			CommandSelect.Parameters.Add( objDataFactory.CreateCommandParameter("@Owner",OleDbType.VarWChar,255,Owner));
			CommandSelect.Parameters.Add( objDataFactory.CreateCommandParameter("@Name",OleDbType.VarWChar,255,Name));

			return OpenReader();
		}


        /// <summary>
        ///	Indicates whether the column Owner's value is NULL within the database.
        /// </summary>
        public bool IsOwnerNull()
        {
            return DataRecord.IsDBNull(m_OwnerOrdinal);
        }

        /// <summary>
        ///	Indicates whether the column Name's value is NULL within the database.
        /// </summary>
        public bool IsNameNull()
        {
            return DataRecord.IsDBNull(m_NameOrdinal);
        }

        /// <summary>
        ///	Indicates whether the column ID's value is NULL within the database.
        /// </summary>
        public bool IsIDNull()
        {
            return DataRecord.IsDBNull(m_IDOrdinal);
        }

        /// <summary>
        ///	Indicates whether the column CreateDate's value is NULL within the database.
        /// </summary>
        public bool IsCreateDateNull()
        {
            return DataRecord.IsDBNull(m_CreateDateOrdinal);
        }

        /// <summary>
        ///	Indicates whether the column DataSpaceUsed's value is NULL within the database.
        /// </summary>
        public bool IsDataSpaceUsedNull()
        {
            return DataRecord.IsDBNull(m_DataSpaceUsedOrdinal);
        }

        /// <summary>
        ///	Indicates whether the column Rows's value is NULL within the database.
        /// </summary>
        public bool IsRowsNull()
        {
            return DataRecord.IsDBNull(m_RowsOrdinal);
        }

        /// <summary>
        ///	Indicates whether the column SQLScript's value is NULL within the database.
        /// </summary>
        public bool IsSQLScriptNull()
        {
            return DataRecord.IsDBNull(m_SQLScriptOrdinal);
        }
		#endregion
	}
}

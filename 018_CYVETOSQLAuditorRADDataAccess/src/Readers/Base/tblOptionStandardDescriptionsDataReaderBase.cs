using System;
using System.Data;
using System.Data.SqlTypes;
using System.Data.OleDb;


using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.DataAccess;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
	{
	/// <summary>
	/// A strongly-typed data reader for the tblOptionStandardDescriptions business object.
	/// </summary>
	public class tblOptionStandardDescriptionsDataReaderBase : StronglyTypedDataReader
		{
		/// <summary>
		/// zero-based ordinal for the ID column
		/// </summary>
		protected int m_IDOrdinal;

		/// <summary>
		/// zero-based ordinal for the StandardName column
		/// </summary>
		protected int m_StandardNameOrdinal;

		/// <summary>
		/// zero-based ordinal for the Description column
		/// </summary>
		protected int m_DescriptionOrdinal;

		/// <summary>
		/// Public constructor for the StronglyTypedQueryDataReader
		/// </summary>
		public tblOptionStandardDescriptionsDataReaderBase() : base()
			{
			// Each reader gets its own connection from the common factory rather than sharing one
			// with the adapters.
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();
			this.Connection = dataObjectFactory.CreateConnection();
			}


		/// <summary>
		/// The ID retrieved from the database into the primary key field.
		/// </summary>
		public Int32 ID
			{
			get 
				{
				// A direct cast, so a DBNull ID throws InvalidCastException that is not wrapped in
				// StrongTypingException as the string columns are.
				return (Int32)DataRecord[m_IDOrdinal];
				}
			}

		/// <summary>
		/// The StandardName column.
		/// </summary>
		public string StandardName
			{
			get
				{
				try
					{
					// A DBNull value fails this cast; call IsStandardNameNull first to avoid the
					// exception.
					return (string)DataRecord[m_StandardNameOrdinal];
					}
				catch(InvalidCastException ex)
					{
					// Any InvalidCastException is reported as a DBNull value, with the original
					// exception kept as the inner exception.
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
					}
				}
			}

		/// <summary>
		/// The Description column.
		/// </summary>
		public string Description
			{
			get
				{
				try
					{
					// A DBNull value fails this cast; call IsDescriptionNull first to avoid the
					// exception.
					return (string)DataRecord[m_DescriptionOrdinal];
					}
				catch(InvalidCastException ex)
					{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
					}
				}
			}


		/// <summary>
		/// This method is used to collect the ordinals associated with each column.
		/// The column ordinals allow quicker access to the column data when the DataReader
		/// is pointing to a row.
		/// </summary>
		override protected void SetColumnOrdinals()
			{
			// GetOrdinal throws if a column is missing, so every procedure or view read by this
			// reader must return ID, StandardName and Description.
			m_IDOrdinal = DataReader.GetOrdinal("ID");
			m_StandardNameOrdinal = DataReader.GetOrdinal("StandardName");
			m_DescriptionOrdinal = DataReader.GetOrdinal("Description");
			}



		/// <summary>
		/// The SelectAll method allows the developer to use Query Objects without 
		/// having to create an instance of the Query Object. This method is useful in three 
		/// cases: 
		//
		/// 1) when the developer needs to select all of the data from a view or table, 
		/// 2) when the developer wants to point the Data Reader to a specific stored procedure, or 
		/// 3) when a stored procedure without parameters has been created.
		/// 
		/// This method should not be used when the developer wants to select a subset of data 
		/// out of a view or table, since the entire dataset gets selected.
		/// </summary>
		/// <returns>bool - true if the Data Reader was executed correctly, false otherwise</returns>
		public bool SelectAll()
			{
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();
			// Replaces any earlier CommandSelect, so only the last Select call on this reader
			// takes effect.
			this.CommandSelect = dataObjectFactory.CreateCommand(this.Connection, CommandType.StoredProcedure);
			this.CommandSelect.CommandText = "gp_tblOptionStandardDescriptions_SelectAll";
			return OpenReader();
			}

		/// <summary>
		/// The SelectByQuery method allows the developer to use Query Objects without 
		/// having to create an instance of the Query object. This way the developer 
		/// can allow for maximum portability across databases by using Query Definition 
		/// methods to create complicated Select statements. This method is useful when 
		/// the developer wants to select a subset of data out of a table or a view.
		/// </summary>
		/// <param name="queryDefinition">Query Object</param>
		/// <returns>bool - true if the Data Reader was executed correctly, false otherwise</returns>
		public bool SelectByQuery(Query queryDefinition)
			{
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();
			this.CommandSelect = dataObjectFactory.CreateCommand(this.Connection, CommandType.Text);

			// TableName is read before any null check, so a null queryDefinition throws
			// NullReferenceException here; an empty name falls back to the view.
			if (queryDefinition.TableName.Length == 0) 
				{
				queryDefinition.TableName = "viewtblOptionStandardDescriptions";
				}
			queryDefinition.BuildCommand(this.CommandSelect);

			return OpenReader();
			}



		/// <summary>
		/// The SelectByID method will execute the stored procedure named gp_tblOptionStandardDescriptions_SelectByID.
		/// </summary>
		/// <returns>bool true if the data reader was opened correctly, false otherwise</returns>
		public bool SelectByID(Int32 ID)
			{
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();
			this.CommandSelect = dataObjectFactory.CreateCommand(this.Connection, CommandType.StoredProcedure);
			this.CommandSelect.CommandText = "gp_tblOptionStandardDescriptions_SelectByID";

			// Build Query Paramenters
			this.CommandSelect.Parameters.Add(dataObjectFactory.CreateCommandParameter("@ID",OleDbType.Integer,ID));

			return OpenReader();
			}

		/// <summary>
		/// IsStandardNameNull method checks to see if the StandardName column in the DataRecord is null. This method
		/// provides a convenient way to determine null values prior to calling code that might throw an exception. This is 
		/// fine for small records, but provides extremely poor performance with large batches of records.
		/// </summary>
		public bool IsStandardNameNull()
			{
			// Uses the ordinal set by SetColumnOrdinals, so it is valid only after a Select call
			// has opened the reader and while it points at a row.
			return DataRecord.IsDBNull(m_StandardNameOrdinal);
			}

		/// <summary>
		/// IsDescriptionNull method checks to see if the Description column in the DataRecord is null. This method
		/// provides a convenient way to determine null values prior to calling code that might throw an exception. This is 
		/// fine for small records, but provides extremely poor performance with large batches of records.
		/// </summary>
		public bool IsDescriptionNull()
			{
			return DataRecord.IsDBNull(m_DescriptionOrdinal);
			}
		}
	}

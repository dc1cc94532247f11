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
	/// A strongly-typed data reader for the qryScriptRuleRowguidColumnHasIndex business object.
	/// </summary>
	public class qryScriptRuleRowguidColumnHasIndexDataReaderBase : StronglyTypedDataReader
		{
		/// <summary>
		/// zero-based ordinal for the TableName column
		/// </summary>
		protected int m_TableNameOrdinal;

		/// <summary>
		/// zero-based ordinal for the ColumnName column
		/// </summary>
		protected int m_ColumnNameOrdinal;

		/// <summary>
		/// Public constructor for the StronglyTypedQueryDataReader
		/// </summary>
		public qryScriptRuleRowguidColumnHasIndexDataReaderBase() : base()
			{
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();
			// Each reader gets its own connection from the common factory rather than sharing one
			// with the adapters.
			this.Connection = dataObjectFactory.CreateConnection();
			}


		/// <summary>
		/// The TableName column.
		/// </summary>
		public string TableName
			{
			get
				{
				try
					{
					// A DBNull value fails this cast; call IsTableNameNull first to avoid the
					// exception.
					return (string)DataRecord[m_TableNameOrdinal];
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
		/// The ColumnName column.
		/// </summary>
		public string ColumnName
			{
			get
				{
				try
					{
					// A DBNull value fails this cast; call IsColumnNameNull first to avoid the
					// exception.
					return (string)DataRecord[m_ColumnNameOrdinal];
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
			// Both columns must be present in the result, or GetOrdinal throws when the reader
			// opens.
			m_TableNameOrdinal = DataReader.GetOrdinal("TableName");
			m_ColumnNameOrdinal = DataReader.GetOrdinal("ColumnName");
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
			this.CommandSelect.CommandText = "gp_qryScriptRuleRowguidColumnHasIndex_SelectAll";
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
				queryDefinition.TableName = "viewqryScriptRuleRowguidColumnHasIndex";
				}
			queryDefinition.BuildCommand(this.CommandSelect);

			return OpenReader();
			}




		/// <summary>
		/// IsTableNameNull method checks to see if the TableName column in the DataRecord is null. This method
		/// provides a convenient way to determine null values prior to calling code that might throw an exception. This is 
		/// fine for small records, but provides extremely poor performance with large batches of records.
		/// </summary>
		public bool IsTableNameNull()
			{
			// Valid only after a Select call has set the ordinals and while the reader points at a
			// row.
			return DataRecord.IsDBNull(m_TableNameOrdinal);
			}

		/// <summary>
		/// IsColumnNameNull method checks to see if the ColumnName column in the DataRecord is null. This method
		/// provides a convenient way to determine null values prior to calling code that might throw an exception. This is 
		/// fine for small records, but provides extremely poor performance with large batches of records.
		/// </summary>
		public bool IsColumnNameNull()
			{
			return DataRecord.IsDBNull(m_ColumnNameOrdinal);
			}
		}
	}

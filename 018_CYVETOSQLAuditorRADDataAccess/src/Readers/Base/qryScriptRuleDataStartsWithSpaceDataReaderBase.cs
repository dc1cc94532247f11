using System;
using System.Data;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.DataAccess;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	/// <summary>
	/// qryScriptRuleDataStartsWithSpaceDataReaderBase class. A StronglyTypedDataReader base for the qryScriptRuleDataStartsWithSpace desktop table.
	/// </summary>
	public class qryScriptRuleDataStartsWithSpaceDataReaderBase : StronglyTypedDataReader
	{
		/// <summary>
		/// Column TableName ordinals for speed in the IntelliPropertySet's
		/// </summary>
		protected Int32 m_TableNameOrdinal;
		/// <summary>
		/// Column ColumnName ordinals for speed in the IntelliPropertySet's
		/// </summary>
		protected Int32 m_ColumnNameOrdinal;
		/// <summary>
		/// Column Summary ordinals for speed in the IntelliPropertySet's
		/// </summary>
		protected Int32 m_SummaryOrdinal;
		/// <summary>
		/// Column Datatype ordinals for speed in the IntelliPropertySet's
		/// </summary>
		protected Int32 m_DatatypeOrdinal;

		/// <summary>
		/// Constructs a qryScriptRuleDataStartsWithSpaceDataReaderBase instance.
		/// </summary>
		public qryScriptRuleDataStartsWithSpaceDataReaderBase() : base()
		{
			// Each reader gets its own connection from the common factory, so the readers do not
			// share one connection.
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();
			Connection = dataObjectFactory.CreateConnection();

		}

		#region Property Accessors for the columns

		/// <summary>
		/// TableName property. (string)
		/// </summary>
		public string TableName
		{
			get
			{
				try
				{
					// When the column is DBNull, the cast throws InvalidCastException, which is
					// reported as a StrongTypingException. Call IsTableNameNull first to avoid it.
					return (string)DataRecord[m_TableNameOrdinal];
				}
				catch (System.InvalidCastException e)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
		/// <summary>
		/// ColumnName property. (string)
		/// </summary>
		public string ColumnName
		{
			get
			{
				try
				{
					return (string)DataRecord[m_ColumnNameOrdinal];
				}
				catch (System.InvalidCastException e)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		/// <summary>
		/// Summary property. (string)
		/// </summary>
		public string Summary
		{
			get
			{
				try
				{
					return (string)DataRecord[m_SummaryOrdinal];
				}
				catch (System.InvalidCastException e)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
		/// <summary>
		/// Datatype property. (string)
		/// </summary>
		public string Datatype
		{
			get
			{
				try
				{
					return (string)DataRecord[m_DatatypeOrdinal];
				}
				catch (System.InvalidCastException e)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		#endregion

		/// <summary>
		/// Sets all of the column ordinals in the IntelliPropertySet's so we can access
		/// columns by their column index instead of their name.
		/// </summary>
		protected override void SetColumnOrdinals()
		{

			// GetOrdinal throws when a column is missing, so every result set must include
			// TableName, ColumnName, Summary and Datatype.
			m_TableNameOrdinal = DataReader.GetOrdinal("TableName");
			m_ColumnNameOrdinal = DataReader.GetOrdinal("ColumnName");
			m_SummaryOrdinal = DataReader.GetOrdinal("Summary");
			m_DatatypeOrdinal = DataReader.GetOrdinal("Datatype");
		}

		#region SelectAll 
		/// <summary>
		/// Creates a command object with the SelectAll stored procedure as it's command text.
		/// Opens a reader with the results of the command.
		/// </summary>
		/// <returns>Returns true if there are any rows in the data reader. False if there are no
		/// rows in the reader.</returns>
		public bool SelectAll()
		{
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = dataObjectFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_qryScriptRuleDataStartsWithSpace_SelectAll";
			
			return OpenReader();
		}
		#endregion

		#region SelectByQuery
		/// <summary>
		/// Returns true when the reader has rows. Passing a null queryDefinition throws
		/// NullReferenceException when TableName is read.
		/// </summary>
		public bool SelectByQuery(Query queryDefinition)
		{
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = dataObjectFactory.CreateCommand(Connection, CommandType.Text);


			// An empty TableName is set to viewqryScriptRuleDataStartsWithSpace on the caller's
			// Query object, so the change persists.
			if (queryDefinition.TableName.Length == 0)
			{
				queryDefinition.TableName = "viewqryScriptRuleDataStartsWithSpace";
			}

			queryDefinition.BuildCommand(CommandSelect);
			return OpenReader();
		}

		
		#endregion
		


		#region Is column null methods
		/// <summary>
		/// Call this method to see if the TableName column contains a null value.
		/// </summary>
		/// <returns>True if the column contains a null value, false if it doesn't.</returns>
		public bool IsTableNameNull()
		{
			return DataRecord.IsDBNull(m_TableNameOrdinal);
		}
	
		/// <summary>
		/// Call this method to see if the ColumnName column contains a null value.
		/// </summary>
		/// <returns>True if the column contains a null value, false if it doesn't.</returns>
		public bool IsColumnNameNull()
		{
			return DataRecord.IsDBNull(m_ColumnNameOrdinal);
		}
	
		/// <summary>
		/// Call this method to see if the Summary column contains a null value.
		/// </summary>
		/// <returns>True if the column contains a null value, false if it doesn't.</returns>
		public bool IsSummaryNull()
		{
			return DataRecord.IsDBNull(m_SummaryOrdinal);
		}
	
		/// <summary>
		/// Call this method to see if the Datatype column contains a null value.
		/// </summary>
		/// <returns>True if the column contains a null value, false if it doesn't.</returns>
		public bool IsDatatypeNull()
		{
			return DataRecord.IsDBNull(m_DatatypeOrdinal);
		}
	

		#endregion
	}
}

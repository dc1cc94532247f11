using System;
using System.Data;
using System.Data.OleDb;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	/// <summary>
	/// This is the Strongly typed Base class.  
	/// It uses a DataReader to gather the data.
	/// DataReaders are notorious for having Overhead and number based column access. 
	/// By Inheriting from StronglyTypedDataReader we eliminate overhead of exception handling and the fragile Column numbering by using Ordinals cached on first use.
	/// </summary>
	public class qryValidateColumnNameDataReaderBase : StronglyTypedDataReader
	{
		protected int m_NameOrdinal;
		protected int m_SummaryOrdinal;
		
		public qryValidateColumnNameDataReaderBase () : base()
		{
			// This reader also gets a separate connection per instance.
			global::RAD.AppFramework.Data.DatabaseAccessObjectFactory DataFactory = CommonFactory.CreateDataObjectFactory();
			Connection = DataFactory.CreateConnection();
		}
		/// <summary>
		/// Returns System.String found in the Name Column, throws an System.Data.StrongTypingException if the value is DBNull.
		/// </summary>
		public string Name
		{
			get
			{
				// Casting DBNull to string throws InvalidCastException, which is rethrown as
				// StrongTypingException. Call IsNameNull first.
				try
				{
					return (System.String)DataRecord[m_NameOrdinal];
				}
				catch(InvalidCastException e)
				{
					// There are several reasons this can fail, but the primary one would be that the value was DBNull.
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
		
		/// <summary>
		/// Returns System.String found in the Summary Column, throws an System.Data.StrongTypingException if the value is DBNull.
		/// </summary>
		public string Summary
		{
			get
			{
				try
				{
					// An empty Summary fails the same way. Check IsSummaryNull first.
					return (System.String)DataRecord[m_SummaryOrdinal];
				}
				catch(InvalidCastException e)
				{
					// There are several reasons this can fail, but the primary one would be that the value was DBNull.
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
		
		/// <summary>
		/// Initializes the data column ordinals, by caching you will eliminate the biggest reason for DataReader's unwieldiness, the number based 
		/// column access.  Instead we access columns using the uber-efficient ordinals which are cached on first data access with Ordinals.
		/// </summary>
		protected override void SetColumnOrdinals()
		{
			// Any custom query must return both Name and Summary, or GetOrdinal throws.
			m_NameOrdinal = DataReader.GetOrdinal("Name");
			m_SummaryOrdinal = DataReader.GetOrdinal("Summary");
		}
		/// <summary>
		/// Fills the Base typed DataReader with all records in the table qryValidateColumnName.
		/// </summary>
		/// <returns>Returns the state of the reader.</returns>
		public bool SelectAll()
		{
			global::RAD.AppFramework.Data.DatabaseAccessObjectFactory DataFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = DataFactory.CreateCommand(Connection, System.Data.CommandType.StoredProcedure);
			// This reader has no key lookup, only SelectAll and SelectByQuery.
			CommandSelect.CommandText = "gp_qryValidateColumnName_SelectAll";
			return OpenReader();
		}
		
		/// <summary>
		/// Fills the Base typed DataReader based on the supplied Query.
		/// </summary>
		/// <param name="queryDefinition">This is the Query your results should be filtered by.</param>
		/// <returns>Returns the state of the reader.</returns>
		public bool SelectByQuery(global::RAD.AppFramework.QueryObjects.Query queryDefinition)
		{
			global::RAD.AppFramework.Data.DatabaseAccessObjectFactory DataFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = DataFactory.CreateCommand(Connection, System.Data.CommandType.Text);
			// A null TableName throws here. An empty one is filled in on the caller's query
			// object, so repeated use keeps this default.
			if (queryDefinition.TableName.Length == 0)
				queryDefinition.TableName = "viewqryValidateColumnName";
			queryDefinition.BuildCommand(CommandSelect);
			return OpenReader();
		}
		
		/// <summary>
		/// This method will check the Name column to see if it contains a Null value.
		/// </summary>
		/// <returns>Boolean indicates if the value of Null in the Name column.</returns>
		public bool IsNameNull()
		{
			return DataRecord.IsDBNull(m_NameOrdinal);
		}
		
		/// <summary>
		/// This method will check the Summary column to see if it contains a Null value.
		/// </summary>
		/// <returns>Boolean indicates if the value of Null in the Summary column.</returns>
		public bool IsSummaryNull()
		{
			return DataRecord.IsDBNull(m_SummaryOrdinal);
		}
	}
}

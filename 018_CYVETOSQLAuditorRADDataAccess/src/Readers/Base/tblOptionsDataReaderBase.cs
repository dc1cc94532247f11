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
	public class tblOptionsDataReaderBase : StronglyTypedDataReader
	{
		protected int m_OptionIDOrdinal;
		protected int m_OptionValueOrdinal;
		
		public tblOptionsDataReaderBase () : base()
		{
			global::RAD.AppFramework.Data.DatabaseAccessObjectFactory DataFactory = CommonFactory.CreateDataObjectFactory();
			// The reader keeps its own connection for the whole life of the instance.
			Connection = DataFactory.CreateConnection();
		}
		/// <summary>
		/// Returns System.String found in the OptionID Column, throws an System.Data.StrongTypingException if the value is DBNull.
		/// </summary>
		public string OptionID
		{
			get
			{
				// Casting DBNull to string throws InvalidCastException, which is turned into
				// StrongTypingException. Call IsOptionIDNull first when the value may be missing.
				try
				{
					return (System.String)DataRecord[m_OptionIDOrdinal];
				}
				catch(InvalidCastException e)
				{
					// There are several reasons this can fail, but the primary one would be that the value was DBNull.
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
		
		/// <summary>
		/// Returns System.String found in the OptionValue Column, throws an System.Data.StrongTypingException if the value is DBNull.
		/// </summary>
		public string OptionValue
		{
			get
			{
				try
				{
					// An option with no stored value fails here. Check IsOptionValueNull before
					// reading optional settings.
					return (System.String)DataRecord[m_OptionValueOrdinal];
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
			// Both columns must be present in any result set, including results from a custom
			// query, or GetOrdinal throws.
			m_OptionIDOrdinal = DataReader.GetOrdinal("OptionID");
			m_OptionValueOrdinal = DataReader.GetOrdinal("OptionValue");
		}
		/// <summary>
		/// Fills the Base typed DataReader with all records in the table tblOptions.
		/// </summary>
		/// <returns>Returns the state of the reader.</returns>
		public bool SelectAll()
		{
			global::RAD.AppFramework.Data.DatabaseAccessObjectFactory DataFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = DataFactory.CreateCommand(Connection, System.Data.CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_tblOptions_SelectAll";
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
			// object.
			if (queryDefinition.TableName.Length == 0)
				queryDefinition.TableName = "viewtblOptions";
			queryDefinition.BuildCommand(CommandSelect);
			return OpenReader();
		}
		/// <summary>
		/// Fills a the Base typed DataReader with one record representing the primary key.
		/// </summary>
		/// <param name="OptionID">This is a System.String field.</param>
		/// <returns>Returns the state of the reader.</returns>
		public bool SelectByOptionID(string OptionID)
		{
			global::RAD.AppFramework.Data.DatabaseAccessObjectFactory DataFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = DataFactory.CreateCommand(Connection, System.Data.CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_tblOptions_SelectByOptionID";
			// The parameter is declared as VarWChar of size 50, smaller than the 255 used by the
			// other readers here, so longer option IDs are not matched as written.
			CommandSelect.Parameters.Add(DataFactory.CreateCommandParameter("@OptionID", OleDbType.VarWChar, 50, OptionID));
			return OpenReader();
		}
		
		/// <summary>
		/// This method will check the OptionID column to see if it contains a Null value.
		/// </summary>
		/// <returns>Boolean indicates if the value of Null in the OptionID column.</returns>
		public bool IsOptionIDNull()
		{
			return DataRecord.IsDBNull(m_OptionIDOrdinal);
		}
		
		/// <summary>
		/// This method will check the OptionValue column to see if it contains a Null value.
		/// </summary>
		/// <returns>Boolean indicates if the value of Null in the OptionValue column.</returns>
		public bool IsOptionValueNull()
		{
			return DataRecord.IsDBNull(m_OptionValueOrdinal);
		}
	}
}

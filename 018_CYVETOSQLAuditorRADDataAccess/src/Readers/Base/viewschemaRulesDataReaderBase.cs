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
	public class viewschemaRulesDataReaderBase : StronglyTypedDataReader
	{
		protected int m_NameOrdinal;
		protected int m_OwnerOrdinal;
		protected int m_CreateDateOrdinal;
		protected int m_TextOrdinal;
		protected int m_SQLScriptOrdinal;
		
		/// <summary>
		/// Each reader creates its own connection from the shared factory, so every instance of
		/// this class gets a separate connection to the rules database.
		/// </summary>
		public viewschemaRulesDataReaderBase () : base()
		{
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
				// Casting DBNull to string throws InvalidCastException, which is turned into
				// StrongTypingException here. Call IsNameNull first when the column may be empty.
				try
				{
					// The ordinal is only valid after SetColumnOrdinals has run against the
					// current result set.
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
		/// Returns System.String found in the Owner Column, throws an System.Data.StrongTypingException if the value is DBNull.
		/// </summary>
		public string Owner
		{
			get
			{
				try
				{
					// A DBNull Owner gets the same StrongTypingException as Name. Check
					// IsOwnerNull first when it is optional.
					return (System.String)DataRecord[m_OwnerOrdinal];
				}
				catch(InvalidCastException e)
				{
					// There are several reasons this can fail, but the primary one would be that the value was DBNull.
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
		
		/// <summary>
		/// Returns System.DateTime found in the CreateDate Column, throws an System.Data.StrongTypingException if the value is DBNull.
		/// </summary>
		public DateTime CreateDate
		{
			get
			{
				// An unbox cast only succeeds when the boxed value is exactly DateTime. A DBNull
				// or any other type ends up as the same "DBNull" exception.
				try
				{
					return (System.DateTime)DataRecord[m_CreateDateOrdinal];
				}
				catch(InvalidCastException e)
				{
					// There are several reasons this can fail, but the primary one would be that the value was DBNull.
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
		
		/// <summary>
		/// Returns System.String found in the Text Column, throws an System.Data.StrongTypingException if the value is DBNull.
		/// </summary>
		public string Text
		{
			get
			{
				try
				{
					// Text and SQLScript are read whole as one string, with no chunked reading.
					return (System.String)DataRecord[m_TextOrdinal];
				}
				catch(InvalidCastException e)
				{
					// There are several reasons this can fail, but the primary one would be that the value was DBNull.
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
		
		/// <summary>
		/// Returns System.String found in the SQLScript Column, throws an System.Data.StrongTypingException if the value is DBNull.
		/// </summary>
		public string SQLScript
		{
			get
			{
				try
				{
					return (System.String)DataRecord[m_SQLScriptOrdinal];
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
			// GetOrdinal throws if a column is missing, so any result set read by this class must
			// contain all five columns. Queries passed to SelectByQuery must keep these names.
			m_NameOrdinal = DataReader.GetOrdinal("Name");
			m_OwnerOrdinal = DataReader.GetOrdinal("Owner");
			m_CreateDateOrdinal = DataReader.GetOrdinal("CreateDate");
			m_TextOrdinal = DataReader.GetOrdinal("Text");
			m_SQLScriptOrdinal = DataReader.GetOrdinal("SQLScript");
		}
		/// <summary>
		/// Fills the Base typed DataReader with all records in the table viewschemaRules.
		/// </summary>
		/// <returns>Returns the state of the reader.</returns>
		public bool SelectAll()
		{
			global::RAD.AppFramework.Data.DatabaseAccessObjectFactory DataFactory = CommonFactory.CreateDataObjectFactory();
			// Each Select method replaces CommandSelect, so the previous command and its
			// parameters are not reused.
			CommandSelect = DataFactory.CreateCommand(Connection, System.Data.CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_viewschemaRules_SelectAll";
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
			// A null TableName throws here, before any command is built. An empty name is replaced
			// on the caller's own query object, so the caller sees the new name afterwards.
			if (queryDefinition.TableName.Length == 0)
				queryDefinition.TableName = "viewviewschemaRules";
			queryDefinition.BuildCommand(CommandSelect);
			return OpenReader();
		}
		/// <summary>
		/// Fills a the Base typed DataReader with one record representing the primary key.
		/// </summary>
		/// <param name="Name">This is a System.String field.</param>
		/// <param name="Owner">This is a System.String field.</param>
		/// <returns>Returns the state of the reader.</returns>
		public bool SelectByNameAndOwner(string Name
		, string Owner)
		{
			global::RAD.AppFramework.Data.DatabaseAccessObjectFactory DataFactory = CommonFactory.CreateDataObjectFactory();
			// SelectByNameAndOwner filters on both key parts, so at most one row is expected.
			CommandSelect = DataFactory.CreateCommand(Connection, System.Data.CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_viewschemaRules_SelectByNameAndOwner";
			// OLE DB binds parameters by position, so Name must stay first and Owner second to
			// match the procedure. Both are declared as VarWChar of size 255.
			CommandSelect.Parameters.Add(DataFactory.CreateCommandParameter("@Name", OleDbType.VarWChar, 255, Name));
			CommandSelect.Parameters.Add(DataFactory.CreateCommandParameter("@Owner", OleDbType.VarWChar, 255, Owner));
			return OpenReader();
		}
		
		/// <summary>
		/// This method will check the Name column to see if it contains a Null value.
		/// </summary>
		/// <returns>Boolean indicates if the value of Null in the Name column.</returns>
		public bool IsNameNull()
		{
			// This check is safe to call on any row and does not throw for DBNull, unlike the Name
			// getter.
			return DataRecord.IsDBNull(m_NameOrdinal);
		}
		
		/// <summary>
		/// This method will check the Owner column to see if it contains a Null value.
		/// </summary>
		/// <returns>Boolean indicates if the value of Null in the Owner column.</returns>
		public bool IsOwnerNull()
		{
			return DataRecord.IsDBNull(m_OwnerOrdinal);
		}
		
		/// <summary>
		/// This method will check the CreateDate column to see if it contains a Null value.
		/// </summary>
		/// <returns>Boolean indicates if the value of Null in the CreateDate column.</returns>
		public bool IsCreateDateNull()
		{
			return DataRecord.IsDBNull(m_CreateDateOrdinal);
		}
		
		/// <summary>
		/// This method will check the Text column to see if it contains a Null value.
		/// </summary>
		/// <returns>Boolean indicates if the value of Null in the Text column.</returns>
		public bool IsTextNull()
		{
			return DataRecord.IsDBNull(m_TextOrdinal);
		}
		
		/// <summary>
		/// This method will check the SQLScript column to see if it contains a Null value.
		/// </summary>
		/// <returns>Boolean indicates if the value of Null in the SQLScript column.</returns>
		public bool IsSQLScriptNull()
		{
			return DataRecord.IsDBNull(m_SQLScriptOrdinal);
		}
	}
}

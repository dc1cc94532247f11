using System;
using System.Data;
using System.Data.OleDb;
using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base	
{
	/// <summary>
	/// A base class for the strongly-typed DataReader class that represents the data from the qryValidateViewName table.
	///	You can use this class to get the data from the table.
	/// </summary>
	public class qryValidateViewNameDataReaderBase : StronglyTypedDataReader
	{
		/// <summary>
		/// Set in SetColumnOrdinals. This reader has no keyed select, only SelectAll and
		/// SelectByQuery.
		/// </summary>
		protected int m_NameOrdinal;
		protected int m_SummaryOrdinal;
	
		public qryValidateViewNameDataReaderBase() : base()
		{
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();
			Connection = dataObjectFactory.CreateConnection();
		}
	
		
		/// <summary>
		/// The value of the Name field.
		/// </summary>
		public string Name
		{
			get
			{	
				try
				{
					// A DBNull Name fails the cast and is rethrown as StrongTypingException. Use
					// IsNameNull to avoid it.
					return (string) DataRecord[m_NameOrdinal];
				}
				catch (System.InvalidCastException e)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
		
		/// <summary>
		/// The value of the Summary field.
		/// </summary>
		public string Summary
		{
			get
			{	
				try
				{
					return (string) DataRecord[m_SummaryOrdinal];
				}
				catch (System.InvalidCastException e)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		/// <summary>
		/// Both selects must return Name and Summary columns, or GetOrdinal throws
		/// IndexOutOfRangeException.
		/// </summary>
		protected override void SetColumnOrdinals()
		{
			m_NameOrdinal = DataReader.GetOrdinal("Name");
			m_SummaryOrdinal = DataReader.GetOrdinal("Summary");
		}
	
		/// <summary>
		/// This method selects all records from the qryValidateViewName table,.
		/// </summary>
		public bool SelectAll()
		{
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = dataObjectFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_qryValidateViewName_SelectAll";
			return OpenReader();
		}
	
		public bool SelectByQuery(Query queryDefinition)
		{
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = dataObjectFactory.CreateCommand(Connection, CommandType.Text);
			
			// An empty TableName defaults to viewqryValidateViewName, which changes the passed
			// query object. A null TableName throws NullReferenceException.
			if (queryDefinition.TableName.Length == 0) {
				queryDefinition.TableName = "viewqryValidateViewName";
			}
			
			queryDefinition.BuildCommand(CommandSelect);
			
			return OpenReader();
		}
		
		public bool IsNameNull()
		{
			return DataRecord.IsDBNull(m_NameOrdinal);
		}		
		public bool IsSummaryNull()
		{
			return DataRecord.IsDBNull(m_SummaryOrdinal);
		}
	}
}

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
	/// A base class for the strongly-typed DataReader class that represents the data from the tblReservedWordSource table.
	///	You can use this class to get the data from the table.
	/// </summary>
	public class tblReservedWordSourceDataReaderBase : StronglyTypedDataReader
	{
		/// <summary>
		/// Both ordinals are set in SetColumnOrdinals and are only meaningful while a result set is
		/// open.
		/// </summary>
		protected int m_KeywordSourceIDOrdinal;
		protected int m_KeywordSourceDescOrdinal;
	
		public tblReservedWordSourceDataReaderBase() : base()
		{
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();
			Connection = dataObjectFactory.CreateConnection();
		}
	
		
		/// <summary>
		/// The value of the KeywordSourceID field.
		/// </summary>
		public int KeywordSourceID
		{
			// This getter has no DBNull handling, so a null column surfaces as a plain
			// InvalidCastException. There is no IsKeywordSourceIDNull check in this class.
			get
			{	
				return (int) DataRecord[m_KeywordSourceIDOrdinal];
			}
		}
		
		/// <summary>
		/// The value of the KeywordSourceDesc field.
		/// </summary>
		public string KeywordSourceDesc
		{
			get
			{	
				try
				{
					return (string) DataRecord[m_KeywordSourceDescOrdinal];
				}
				catch (System.InvalidCastException e)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		/// <summary>
		/// GetOrdinal throws if either column is missing from the result set returned by any select
		/// below.
		/// </summary>
		protected override void SetColumnOrdinals()
		{
			m_KeywordSourceIDOrdinal = DataReader.GetOrdinal("KeywordSourceID");
			m_KeywordSourceDescOrdinal = DataReader.GetOrdinal("KeywordSourceDesc");
		}
	
		/// <summary>
		/// This method selects all records from the tblReservedWordSource table,.
		/// </summary>
		public bool SelectAll()
		{
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = dataObjectFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_tblReservedWordSource_SelectAll";
			return OpenReader();
		}
	
		public bool SelectByQuery(Query queryDefinition)
		{
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = dataObjectFactory.CreateCommand(Connection, CommandType.Text);
			
			// An empty TableName defaults to viewtblReservedWordSource and overwrites the caller's
			// query object. A null TableName throws NullReferenceException.
			if (queryDefinition.TableName.Length == 0) {
				queryDefinition.TableName = "viewtblReservedWordSource";
			}
			
			queryDefinition.BuildCommand(CommandSelect);
			
			return OpenReader();
		}
	
		/// <summary>
		/// This method selects a single record from the tblReservedWordSource table, by its primary key.
		/// </summary>
		public bool SelectByKeywordSourceID(int KeywordSourceID)
		{
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = dataObjectFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_tblReservedWordSource_SelectByKeywordSourceID";
			// The integer parameter is created without a size, unlike the string parameters in the
			// other readers.
			CommandSelect.Parameters.Add(dataObjectFactory.CreateCommandParameter("@KeywordSourceID", OleDbType.Integer, KeywordSourceID));
			return OpenReader();
		}
		
		/// <summary>
		/// Check this before reading KeywordSourceDesc, whose getter turns a DBNull into
		/// StrongTypingException.
		/// </summary>
		public bool IsKeywordSourceDescNull()
		{
			return DataRecord.IsDBNull(m_KeywordSourceDescOrdinal);
		}
	}
}

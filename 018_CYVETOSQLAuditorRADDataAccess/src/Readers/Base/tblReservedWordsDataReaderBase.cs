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
	/// A base class for the strongly-typed DataReader class that represents the data from the tblReservedWords table.
	///	You can use this class to get the data from the table.
	/// </summary>
	public class tblReservedWordsDataReaderBase : StronglyTypedDataReader
	{
		/// <summary>
		/// Set in SetColumnOrdinals for whichever select opened the current result set.
		/// </summary>
		protected int m_KeywordIDOrdinal;
		protected int m_KeywordSourceIDOrdinal;
	
		public tblReservedWordsDataReaderBase() : base()
		{
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();
			Connection = dataObjectFactory.CreateConnection();
		}
	
		
		/// <summary>
		/// The value of the KeywordID field.
		/// </summary>
		public string KeywordID
		{
			get
			{	
				try
				{
					// The KeywordID key is read as a string. An unboxing failure from a DBNull is
					// reported as StrongTypingException.
					return (string) DataRecord[m_KeywordIDOrdinal];
				}
				catch (System.InvalidCastException e)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
		
		/// <summary>
		/// The value of the KeywordSourceID field.
		/// </summary>
		public int KeywordSourceID
		{
			get
			{	
				try
				{
					// Unboxing needs the column to come back as a boxed Int32. Any other numeric
					// type also fails the cast and gets the same DBNull message.
					return (int) DataRecord[m_KeywordSourceIDOrdinal];
				}
				catch (System.InvalidCastException e)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		/// <summary>
		/// All three selects must return both KeywordID and KeywordSourceID, or GetOrdinal throws.
		/// </summary>
		protected override void SetColumnOrdinals()
		{
			m_KeywordIDOrdinal = DataReader.GetOrdinal("KeywordID");
			m_KeywordSourceIDOrdinal = DataReader.GetOrdinal("KeywordSourceID");
		}
	
		/// <summary>
		/// This method selects all records from the tblReservedWords table,.
		/// </summary>
		public bool SelectAll()
		{
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = dataObjectFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_tblReservedWords_SelectAll";
			return OpenReader();
		}
	
		public bool SelectByQuery(Query queryDefinition)
		{
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = dataObjectFactory.CreateCommand(Connection, CommandType.Text);
			
			// An empty TableName defaults to viewtblReservedWords, and that change persists on the
			// caller's query object.
			if (queryDefinition.TableName.Length == 0) {
				queryDefinition.TableName = "viewtblReservedWords";
			}
			
			queryDefinition.BuildCommand(CommandSelect);
			
			return OpenReader();
		}
	
		/// <summary>
		/// This method selects a single record from the tblReservedWords table, by its primary key.
		/// </summary>
		public bool SelectByKeywordID(string KeywordID)
		{
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = dataObjectFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_tblReservedWords_SelectByKeywordID";
			// The keyword parameter is declared as VarWChar with size 50.
			CommandSelect.Parameters.Add(dataObjectFactory.CreateCommandParameter("@KeywordID", OleDbType.VarWChar, 50, KeywordID));
			return OpenReader();
		}
		
		/// <summary>
		/// This filters on the foreign key into tblReservedWordSource, so it may return many rows.
		/// Advance through them with the base reader.
		/// </summary>
		public bool SelectByKeywordSourceID(int KeywordSourceID)
		{
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = dataObjectFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_tblReservedWords_SelectByKeywordSourceID";
			CommandSelect.Parameters.Add(dataObjectFactory.CreateCommandParameter("@KeywordSourceID", OleDbType.Integer, KeywordSourceID));
			return OpenReader();
		}
		
		/// <summary>
		/// Test the matching null check before reading either typed property, since the getters
		/// throw on DBNull.
		/// </summary>
		public bool IsKeywordIDNull()
		{
			return DataRecord.IsDBNull(m_KeywordIDOrdinal);
		}		
		public bool IsKeywordSourceIDNull()
		{
			return DataRecord.IsDBNull(m_KeywordSourceIDOrdinal);
		}
	}
}

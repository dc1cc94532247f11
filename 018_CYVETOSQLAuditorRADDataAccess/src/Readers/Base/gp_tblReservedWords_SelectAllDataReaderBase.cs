/*
 * Reads rows that hold a string KeywordID and an int KeywordSourceID. They can be fetched all at
 * once through a stored procedure, through a command built from a Query object, or for one
 * KeywordID. Each Select method builds a new CommandSelect on the connection made once in the
 * constructor and returns OpenReader's result. SetColumnOrdinals finds each column's position by
 * name, and the typed accessors and null checks read the current record at those positions.
 */
using System;
using System.Data;
using System.Data.SqlTypes;
using System.Data.Common;
using System.Data.OleDb;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	/// <summary>
	/// The gp_tblReservedWords_SelectAllDataReaderBase class sets up the DataReader functionality for _SelectAll.
	/// IMPORTANT: You should not modify this class (gp_tblReservedWords_SelectAllDataReaderBase). 
	/// If you need to customize the logic for _SelectAll 	/// use the gp_tblReservedWords_SelectAllDataReader class instead since it contains all of the methods from this gp_tblReservedWords_SelectAllDataReaderBase class.
	/// </summary>
	public class gp_tblReservedWords_SelectAllDataReaderBase : StronglyTypedDataReader
	{
		#region Strongly Typed Ordinal Members
		protected int m_KeywordIDOrdinal;
		protected int m_KeywordSourceIDOrdinal;
		#endregion

		#region Constructors And Destructors
		public gp_tblReservedWords_SelectAllDataReaderBase()
		{
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
			Connection = factory.CreateConnection();
		}
		#endregion

		#region Type-Safe Column Value Accessors
		public string KeywordID
		{
			get
			{
				try
				{
					// A DBNull value fails the string cast with InvalidCastException, which is
					// rewrapped below as StrongTypingException. IsKeywordIDNull can tell this case
					// apart beforehand.
					return ((string)(DataRecord[m_KeywordIDOrdinal]));
				}
				catch (InvalidCastException icEx)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", icEx);
				}
			}
		}

		public int KeywordSourceID
		{
			get
			{
				try
				{
					// Only a boxed Int32 unboxes here. A DBNull and a value of another numeric
					// type both end in the same StrongTypingException.
					return ((int)(DataRecord[m_KeywordSourceIDOrdinal]));
				}
				catch (InvalidCastException icEx)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", icEx);
				}
			}
		}

		#endregion
				
		
		#region Column Ordinal Initialization
		/// <summary>
		/// Every name must be present in the result set, or GetOrdinal fails and the second ordinal
		/// keeps its old value.
		/// </summary>
		protected override void SetColumnOrdinals()
		{
			m_KeywordIDOrdinal = DataReader.GetOrdinal("KeywordID");
			m_KeywordSourceIDOrdinal = DataReader.GetOrdinal("KeywordSourceID");
		}
		#endregion

		#region DataReader Helpers
		public bool SelectAll()
		{
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = factory.CreateCommand(Connection, System.Data.CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_gp_tblReservedWords_SelectAll_SelectAll";
			return OpenReader();
		}

		/// <summary>
		/// If TableName is empty, the default view name is written into the caller's Query before
		/// BuildCommand reads it. A null queryDefinition, or a null TableName, throws
		/// NullReferenceException at the length check.
		/// </summary>
		public bool SelectByQuery(Query queryDefinition)
		{
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = factory.CreateCommand(Connection, System.Data.CommandType.Text);
			if (queryDefinition.TableName.Length == 0)
			{
				queryDefinition.TableName = "viewgp_tblReservedWords_SelectAll";
			}

			queryDefinition.BuildCommand(CommandSelect);
			return OpenReader();
		}

		public bool SelectByKeywordID(string KeywordID)
		{
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = factory.CreateCommand(Connection, System.Data.CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_gp_tblReservedWords_SelectAll_SelectByKeywordID";
			// The key is bound as a VarWChar with size 50 and is the only parameter this procedure
			// is given.
			CommandSelect.Parameters.Add(factory.CreateCommandParameter
				("@KeywordID", System.Data.OleDb.OleDbType.VarWChar, 50, KeywordID));
			return OpenReader();
		}

		#endregion
		
		#region Null Value Helpers
		public bool IsKeywordIDNull()
		{
			return DataRecord.IsDBNull(m_KeywordIDOrdinal);
		}

		public bool IsKeywordSourceIDNull()
		{
			return DataRecord.IsDBNull(m_KeywordSourceIDOrdinal);
		}

		#endregion
	} //End of class gp_tblReservedWords_SelectAllDataReaderBase
}

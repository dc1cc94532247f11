/*
 * Reads rows that hold an int id and an int schema_ver column. There are three ways to fetch them:
 * a stored procedure returning every row, a command built from a Query object, and a stored
 * procedure keyed on both values. Each Select method puts a new CommandSelect on the connection
 * made in the constructor and passes on OpenReader's result. SetColumnOrdinals resolves the column
 * names to positions, and the accessors and null checks read the current record at those
 * positions.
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
	/// The gp_schemaVersionTemp_SelectAllDataReaderBase class sets up the DataReader functionality for _SelectAll.
	/// IMPORTANT: You should not modify this class (gp_schemaVersionTemp_SelectAllDataReaderBase). 
	/// If you need to customize the logic for _SelectAll 	/// use the gp_schemaVersionTemp_SelectAllDataReader class instead since it contains all of the methods from this gp_schemaVersionTemp_SelectAllDataReaderBase class.
	/// </summary>
	public class gp_schemaVersionTemp_SelectAllDataReaderBase : StronglyTypedDataReader
	{
		#region Strongly Typed Ordinal Members
		/// <summary>
		/// These hold column positions found by name in SetColumnOrdinals. Until that runs, each
		/// field holds its default of 0, so an accessor would read the first column.
		/// </summary>
		protected int m_idOrdinal;
		protected int m_schema_verOrdinal;
		#endregion

		#region Constructors And Destructors
		/// <summary>
		/// One connection is made per reader and is shared by every Select method, each of which
		/// replaces CommandSelect on it.
		/// </summary>
		public gp_schemaVersionTemp_SelectAllDataReaderBase()
		{
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
			Connection = factory.CreateConnection();
		}
		#endregion

		#region Type-Safe Column Value Accessors
		public int id
		{
			get
			{
				try
				{
					// Unboxing succeeds only for a boxed Int32. A DBNull, or a number of another
					// type, raises InvalidCastException, which is rethrown below with the original
					// as its inner exception. Call IsidNull first to avoid this.
					return ((int)(DataRecord[m_idOrdinal]));
				}
				catch (InvalidCastException icEx)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", icEx);
				}
			}
		}

		public int schema_ver
		{
			get
			{
				try
				{
					return ((int)(DataRecord[m_schema_verOrdinal]));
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
		/// Looking up by name makes the accessors independent of column order. If the result set
		/// lists schema_ver first, m_schema_verOrdinal becomes 0 and m_idOrdinal becomes 1.
		/// </summary>
		protected override void SetColumnOrdinals()
		{
			m_idOrdinal = DataReader.GetOrdinal("id");
			m_schema_verOrdinal = DataReader.GetOrdinal("schema_ver");
		}
		#endregion

		#region DataReader Helpers
		public bool SelectAll()
		{
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = factory.CreateCommand(Connection, System.Data.CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_gp_schemaVersionTemp_SelectAll_SelectAll";
			return OpenReader();
		}

		/// <summary>
		/// An empty TableName is replaced by the default view on the caller's own Query object, so
		/// the name stays set if that object is reused. It has to be set before BuildCommand is
		/// given CommandSelect.
		/// </summary>
		public bool SelectByQuery(Query queryDefinition)
		{
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = factory.CreateCommand(Connection, System.Data.CommandType.Text);
			if (queryDefinition.TableName.Length == 0)
			{
				queryDefinition.TableName = "viewgp_schemaVersionTemp_SelectAll";
			}

			queryDefinition.BuildCommand(CommandSelect);
			return OpenReader();
		}

		public bool SelectByidAndschema_ver(int id, int schema_ver)
		{
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = factory.CreateCommand(Connection, System.Data.CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_gp_schemaVersionTemp_SelectAll_SelectByidAndschema_ver";
			// Keep @id added before @schema_ver, in the procedure's parameter order, since
			// providers such as OLE DB bind parameters by position.
			CommandSelect.Parameters.Add(factory.CreateCommandParameter
				("@id", System.Data.OleDb.OleDbType.Integer, id));
			CommandSelect.Parameters.Add(factory.CreateCommandParameter
				("@schema_ver", System.Data.OleDb.OleDbType.Integer, schema_ver));
			return OpenReader();
		}

		#endregion
		
		#region Null Value Helpers
		public bool IsidNull()
		{
			return DataRecord.IsDBNull(m_idOrdinal);
		}

		public bool Isschema_verNull()
		{
			return DataRecord.IsDBNull(m_schema_verOrdinal);
		}

		#endregion
	} //End of class gp_schemaVersionTemp_SelectAllDataReaderBase
}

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
	/// Typed reader over columns that may act as keys, with each column's datatype and the datatype
	/// of the referenced column.
	/// </summary>
	public class QrySchemaColumnPossibleKeyDataReaderBase : StronglyTypedDataReader
	{
		protected int m_ReferencedTableColumnDatatypeOrdinal;
		protected int m_ColumnNameOrdinal;
		protected int m_KeyOrdinal;
		protected int m_ObjectOwnerOrdinal;
		protected int m_TableNameOrdinal;
		protected int m_DatatypeOrdinal;

		public QrySchemaColumnPossibleKeyDataReaderBase() : base()
		{
			DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
			this.Connection = objFactory.CreateConnection();
		}

		#region Read only properties
		/// <summary>
		///   gets the ReferencedTableColumnDatatype value 
		/// </summary>
		/// <value>The ReferencedTableColumnDatatype value in the Data Reader</value>
		public String ReferencedTableColumnDatatype
		{
			get 
			{ 
				try {return (String)DataRecord[m_ReferencedTableColumnDatatypeOrdinal]; }
				catch (InvalidCastException e) { throw new StrongTypingException("Cannot get value because it is DBNull.", e); }
			}
		}
		/// <summary>
		///   gets the ColumnName value 
		/// </summary>
		/// <value>The ColumnName value in the Data Reader</value>
		public String ColumnName
		{
			get 
			{ 
				try {return (String)DataRecord[m_ColumnNameOrdinal]; }
				catch (InvalidCastException e) { throw new StrongTypingException("Cannot get value because it is DBNull.", e); }
			}
		}
		/// <summary>
		///   gets the Key value 
		/// </summary>
		/// <value>The Key value in the Data Reader</value>
		public Boolean Key
		{
			// Key is cast to Boolean with no guard and has no null check method, so the source
			// must never return null here.
			get { return (Boolean)DataRecord[m_KeyOrdinal]; }
		}
		/// <summary>
		///   gets the ObjectOwner value 
		/// </summary>
		/// <value>The ObjectOwner value in the Data Reader</value>
		public String ObjectOwner
		{
			get 
			{ 
				try {return (String)DataRecord[m_ObjectOwnerOrdinal]; }
				catch (InvalidCastException e) { throw new StrongTypingException("Cannot get value because it is DBNull.", e); }
			}
		}
		/// <summary>
		///   gets the TableName value 
		/// </summary>
		/// <value>The TableName value in the Data Reader</value>
		public String TableName
		{
			get 
			{ 
				try {return (String)DataRecord[m_TableNameOrdinal]; }
				catch (InvalidCastException e) { throw new StrongTypingException("Cannot get value because it is DBNull.", e); }
			}
		}
		/// <summary>
		///   gets the Datatype value 
		/// </summary>
		/// <value>The Datatype value in the Data Reader</value>
		public String Datatype
		{
			get 
			{ 
				try {return (String)DataRecord[m_DatatypeOrdinal]; }
				catch (InvalidCastException e) { throw new StrongTypingException("Cannot get value because it is DBNull.", e); }
			}
		}
		#endregion

		#region Protected Methods
		protected override void SetColumnOrdinals()
		{
			// Six names are required. Key is a reserved word in SQL, so any custom query must
			// return it under exactly this name.
			m_ReferencedTableColumnDatatypeOrdinal = DataReader.GetOrdinal("ReferencedTableColumnDatatype");
			m_ColumnNameOrdinal = DataReader.GetOrdinal("ColumnName");
			m_KeyOrdinal = DataReader.GetOrdinal("Key");
			m_ObjectOwnerOrdinal = DataReader.GetOrdinal("ObjectOwner");
			m_TableNameOrdinal = DataReader.GetOrdinal("TableName");
			m_DatatypeOrdinal = DataReader.GetOrdinal("Datatype");
		}
		#endregion

		#region Custom Reader Methods
		/// <summary>
		/// This method will select all the records using the select all stored procedure and return a datareader with all the results.
		/// </summary>
		/// <returns>WhetherRecordFound</returns>
		public bool SelectAll()
		{
			DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = objFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			// The fixed procedure returns every possible key column, with no filter.
			CommandSelect.CommandText = "gp_QrySchemaColumnPossibleKey_SelectAll";
			return OpenReader();
		}

		/// <summary>
		/// Starts building a dynamic query
		/// </summary>
		/// <returns>WhetherRecordFound</returns>
		public bool SelectByQuery(Query queryDefinition)
		{
			DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = objFactory.CreateCommand(Connection, CommandType.Text);
			//Sets the table name if it isn't specified in the query
			if (queryDefinition.TableName.Length == 0)
				queryDefinition.TableName = "viewQrySchemaColumnPossibleKey";
			queryDefinition.BuildCommand(CommandSelect);
			return OpenReader();
		}
		/// <summary>
		/// ReferencedTableColumnDatatype may be null, so check it before reading the property,
		/// which throws on DBNull.
		/// </summary>
		public bool IsReferencedTableColumnDatatypeNull()
		{
			return DataRecord.IsDBNull(m_ReferencedTableColumnDatatypeOrdinal);
		}
		public bool IsColumnNameNull()
		{
			return DataRecord.IsDBNull(m_ColumnNameOrdinal);
		}
		public bool IsObjectOwnerNull()
		{
			return DataRecord.IsDBNull(m_ObjectOwnerOrdinal);
		}
		public bool IsTableNameNull()
		{
			return DataRecord.IsDBNull(m_TableNameOrdinal);
		}
		public bool IsDatatypeNull()
		{
			return DataRecord.IsDBNull(m_DatatypeOrdinal);
		}
		
		#endregion
	}
}

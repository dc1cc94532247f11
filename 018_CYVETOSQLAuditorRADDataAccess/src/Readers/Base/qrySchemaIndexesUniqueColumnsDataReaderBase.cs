/*
 * Reads rows holding a combined table, column and datatype string, a column name and a datatype
 * through a strongly typed reader. The constructor creates only the connection. SelectAll runs a
 * stored procedure and SelectByQuery runs text built by a Query object, and each replaces
 * CommandSelect and then calls OpenReader. SetColumnOrdinals maps the three column names to
 * positions. All three getters cast to string, so callers check the matching Is...Null method
 * first.
 */
using System;
using System.Data;
using System.Data.OleDb;
using System.Data.SqlClient;
using System.Data.Sql;
using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.DataAccess;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	public class qrySchemaIndexesUniqueColumnsDataReaderBase : StronglyTypedDataReader
	{
		protected int m_TableColumnDatatypeOrdinal;
		protected int m_ColumnNameOrdinal;
		protected int m_DatatypeOrdinal;
		

		public qrySchemaIndexesUniqueColumnsDataReaderBase() : base()
		{
			
			DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
			Connection = objFactory.CreateConnection();
		}


		public string TableColumnDatatype
		{
			get
			{
				// All three columns are read as string, so a DBNull, or any value that is not a
				// string, fails the cast and is rewrapped as StrongTypingException.
				try { return (string) DataRecord[m_TableColumnDatatypeOrdinal]; }
				catch (InvalidCastException ex) { throw new StrongTypingException("Cannot get value because it is DBNull.", ex); }
			}
		}

		public string ColumnName
		{
			get
			{
				try { return (string) DataRecord[m_ColumnNameOrdinal]; }
				catch (InvalidCastException ex) { throw new StrongTypingException("Cannot get value because it is DBNull.", ex); }
			}
		}

		public string Datatype
		{
			get
			{
				try { return (string) DataRecord[m_DatatypeOrdinal]; }
				catch (InvalidCastException ex) { throw new StrongTypingException("Cannot get value because it is DBNull.", ex); }
			}
		}

		
		protected override void SetColumnOrdinals()
		{
			m_TableColumnDatatypeOrdinal = DataReader.GetOrdinal("TableColumnDatatype");
			m_ColumnNameOrdinal = DataReader.GetOrdinal("ColumnName");
			m_DatatypeOrdinal = DataReader.GetOrdinal("Datatype");
		}
		
		public bool SelectAll()
		{
			DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = objFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_qrySchemaIndexesUniqueColumns_SelectAll";

			return OpenReader();
		}

		public bool SelectByQuery(Query queryDefinition)
		{
			DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = objFactory.CreateCommand(Connection, CommandType.Text);
			// A Query with an empty TableName falls back to the view before CommandSelect is
			// handed to BuildCommand, and a null TableName throws on Length.
			if (queryDefinition.TableName.Length == 0) {
				queryDefinition.TableName = "viewqrySchemaIndexesUniqueColumns";
			}
			queryDefinition.BuildCommand(CommandSelect);

			return OpenReader();
		}

		
		public bool IsTableColumnDatatypeNull()
		{
			return DataRecord.IsDBNull(m_TableColumnDatatypeOrdinal);
		}

		public bool IsColumnNameNull()
		{
			return DataRecord.IsDBNull(m_ColumnNameOrdinal);
		}

		public bool IsDatatypeNull()
		{
			return DataRecord.IsDBNull(m_DatatypeOrdinal);
		}
	}
}

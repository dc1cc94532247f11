/*
 * Reads foreign-key column rows one at a time through typed string properties. Each property reads
 * a column ordinal that SetColumnOrdinals caches, and the property wraps a failed cast in
 * StrongTypingException. SelectAll runs a stored procedure. SelectByQuery runs SQL text built by a
 * Query object. Both replace CommandSelect and then call OpenReader. Callers test a column with
 * its IsXNull method before reading it, because DBNull values make the getters throw.
 */
using System;
using System.Data;
using System.Data.OleDb;
using CYVETO.SQLAuditor.RAD.Common;
using RAD.AppFramework.Data;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base 
{
	public class qrySchemaForeignKeyColumnsDataReaderBase :  StronglyTypedDataReader
	{
		/// <summary>
		/// Each ordinal field is 0 until SetColumnOrdinals runs, so reading a property before then
		/// reads whatever column sits at position 0.
		/// </summary>
		protected int m_NameOrdinal;
		protected int m_KeyColumnOrdinal;
		protected int m_DatatypeOrdinal;
		protected int m_ReferencedKeyOrdinal;
		protected int m_ReferencedTableNameOrdinal;
		protected int m_ReferencedColumnOrdinal;
		protected int m_TableColumnDatatypeOrdinal;

		/// <summary>
		/// Each reader instance gets its own connection from the shared factory. The Select methods
		/// build their commands on that connection.
		/// </summary>
		public qrySchemaForeignKeyColumnsDataReaderBase()
		{
			DatabaseAccessObjectFactory commonFactory = CommonFactory.CreateDataObjectFactory();
			this.Connection = commonFactory.CreateConnection();
		}					

		public string Name
		{
			get
			{
				try 
				{
					// Casting DBNull to string throws InvalidCastException, which is rethrown as
					// StrongTypingException with the original exception kept as its inner
					// exception. Every getter in this class works the same way.
					return (string)DataRecord[m_NameOrdinal];  
				}
				catch (System.InvalidCastException innerException)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", innerException);
				}
			}
		}

		public string KeyColumn
		{
			get
			{
				try 
				{
					return (string)DataRecord[m_KeyColumnOrdinal];  
				}
				catch (System.InvalidCastException innerException)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", innerException);
				}
			}
		}

		public string Datatype
		{
			get
			{
				try 
				{
					return (string)DataRecord[m_DatatypeOrdinal];  
				}
				catch (System.InvalidCastException innerException)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", innerException);
				}
			}
		}

		public string ReferencedKey
		{
			get
			{
				try 
				{
					return (string)DataRecord[m_ReferencedKeyOrdinal];  
				}
				catch (System.InvalidCastException innerException)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", innerException);
				}
			}
		}

		public string ReferencedTableName
		{
			get
			{
				try 
				{
					return (string)DataRecord[m_ReferencedTableNameOrdinal];  
				}
				catch (System.InvalidCastException innerException)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", innerException);
				}
			}
		}

		public string ReferencedColumn
		{
			get
			{
				try 
				{
					return (string)DataRecord[m_ReferencedColumnOrdinal];  
				}
				catch (System.InvalidCastException innerException)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", innerException);
				}
			}
		}

		public string TableColumnDatatype
		{
			get
			{
				try 
				{
					return (string)DataRecord[m_TableColumnDatatypeOrdinal];  
				}
				catch (System.InvalidCastException innerException)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", innerException);
				}
			}
		}
		
		/// <summary>
		/// Looks up each column by name once, so the getters can index by position. GetOrdinal
		/// throws IndexOutOfRangeException if the result set has no column with that name.
		/// </summary>
		protected override void SetColumnOrdinals() 
		{
			m_NameOrdinal = DataReader.GetOrdinal("Name");
			m_KeyColumnOrdinal = DataReader.GetOrdinal("KeyColumn");
			m_DatatypeOrdinal = DataReader.GetOrdinal("Datatype");
			m_ReferencedKeyOrdinal = DataReader.GetOrdinal("ReferencedKey");
			m_ReferencedTableNameOrdinal = DataReader.GetOrdinal("ReferencedTableName");
			m_ReferencedColumnOrdinal = DataReader.GetOrdinal("ReferencedColumn");
			m_TableColumnDatatypeOrdinal = DataReader.GetOrdinal("TableColumnDatatype");
		}

		public bool SelectAll() 
		{
			DatabaseAccessObjectFactory commonFactory = CommonFactory.CreateDataObjectFactory();

			// Replaces any earlier CommandSelect, so each Select call starts a new query on the
			// same connection.
			CommandSelect = commonFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_qrySchemaForeignKeyColumns_SelectAll";
            
			return OpenReader();
		}

		/// <summary>
		/// queryDefinition is not checked for null here, so a null argument fails when TableName is
		/// read.
		/// </summary>
		public bool SelectByQuery(global::RAD.AppFramework.QueryObjects.Query queryDefinition) 
		{
			DatabaseAccessObjectFactory commonFactory = CommonFactory.CreateDataObjectFactory();

			CommandSelect = commonFactory.CreateCommand(Connection, CommandType.Text);

			// An empty TableName defaults to the view name. The default is written onto the
			// caller's Query object.
			if(queryDefinition.TableName.Length == 0) 
				queryDefinition.TableName = "viewqrySchemaForeignKeyColumns";

			queryDefinition.BuildCommand(CommandSelect);

			return OpenReader();
		}
		
		#region IsNull Functions

		/// <summary>
		/// Returns true when the column in the current row holds DBNull; calling it first lets the
		/// caller avoid the exception the matching getter would throw.
		/// </summary>
		public bool IsNameNull()
		{
			return DataRecord.IsDBNull(m_NameOrdinal);
		}
		
		public bool IsKeyColumnNull()
		{
			return DataRecord.IsDBNull(m_KeyColumnOrdinal);
		}
		
		public bool IsDatatypeNull()
		{
			return DataRecord.IsDBNull(m_DatatypeOrdinal);
		}
		
		public bool IsReferencedKeyNull()
		{
			return DataRecord.IsDBNull(m_ReferencedKeyOrdinal);
		}
		
		public bool IsReferencedTableNameNull()
		{
			return DataRecord.IsDBNull(m_ReferencedTableNameOrdinal);
		}
		
		public bool IsReferencedColumnNull()
		{
			return DataRecord.IsDBNull(m_ReferencedColumnOrdinal);
		}
		
		public bool IsTableColumnDatatypeNull()
		{
			return DataRecord.IsDBNull(m_TableColumnDatatypeOrdinal);
		}
		#endregion
	}
}

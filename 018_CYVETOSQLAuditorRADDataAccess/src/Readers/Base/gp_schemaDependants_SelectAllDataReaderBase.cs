/*
 * Reads dependency rows one record at a time through StronglyTypedDataReader and exposes each
 * column as a typed property. The constructor creates a connection from CommonFactory. SelectAll
 * or SelectByQuery then assigns CommandSelect on that connection and calls OpenReader.
 * SetColumnOrdinals looks up each column's position by name, so the properties and the Is...Null
 * checks can read DataRecord by index. Until it runs, every ordinal field is 0 and all of them
 * read the first column.
 */
using System;
using System.Data;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.DataAccess;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	public class gp_schemaDependants_SelectAllDataReaderBase : StronglyTypedDataReader
	{
		/// <summary>
		/// Each instance gets its own connection from the factory, and both select methods build
		/// their command on it.
		/// </summary>
		public gp_schemaDependants_SelectAllDataReaderBase()
		{
			 DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
			Connection = factory.CreateConnection();   		
		}
		/// <summary>
		/// Column positions are cached by SetColumnOrdinals; each field stays 0 until that method
		/// runs.
		/// </summary>
		protected int m_DepForOrdinal;
		protected int m_OwnerOrdinal;
		protected int m_NameOrdinal;
		protected int m_SequenceOrdinal;
		protected int m_ParentDepOrdinal;
		protected int m_ObjectNameOrdinal;
		protected int m_ObjectOwnerOrdinal;
		protected int m_ObjectTypeOrdinal;
		/// <summary>
		/// A DBNull value fails the string cast with InvalidCastException, which is rethrown as
		/// StrongTypingException with the original as inner exception. Check IsDepForNull first to
		/// avoid this. The other string and int properties follow the same pattern.
		/// </summary>
		public string DepFor
		{
			get
			{
				try
				{
					return (string) DataRecord[m_DepForOrdinal];
				}
				catch(System.InvalidCastException InvalidCastException)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", InvalidCastException);
				}
			}

		}
		public string Owner
		{
			get
			{
				try
				{
					return (string) DataRecord[m_OwnerOrdinal];
				}
				catch(System.InvalidCastException InvalidCastException)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", InvalidCastException);
				}
			}

		}
		public string Name
		{
			get
			{
				try
				{
					return (string) DataRecord[m_NameOrdinal];
				}
				catch(System.InvalidCastException InvalidCastException)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", InvalidCastException);
				}
			}

		}
		/// <summary>
		/// The (int) unboxing needs a boxed Int32, so a DBNull or a value of any other type ends in
		/// the StrongTypingException below.
		/// </summary>
		public int Sequence
		{
			get
			{
				try
				{
					return (int) DataRecord[m_SequenceOrdinal];
				}
				catch(System.InvalidCastException InvalidCastException)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", InvalidCastException);
				}
			}

		}
		/// <summary>
		/// Has no try/catch and no matching Is...Null method, so a DBNull here surfaces as a plain
		/// InvalidCastException.
		/// </summary>
		public bool ParentDep
		{
			get
			{
				return (bool) DataRecord[m_ParentDepOrdinal];
			}

		}
		public string ObjectName
		{
			get
			{
				try
				{
					return (string) DataRecord[m_ObjectNameOrdinal];
				}
				catch(System.InvalidCastException InvalidCastException)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", InvalidCastException);
				}
			}

		}
		public string ObjectOwner
		{
			get
			{
				try
				{
					return (string) DataRecord[m_ObjectOwnerOrdinal];
				}
				catch(System.InvalidCastException InvalidCastException)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", InvalidCastException);
				}
			}

		}
		public int ObjectType
		{
			get
			{
				try
				{
					return (int) DataRecord[m_ObjectTypeOrdinal];
				}
				catch(System.InvalidCastException InvalidCastException)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", InvalidCastException);
				}
			}

		}
		/// <summary>
		/// GetOrdinal throws if the result set lacks any of these eight columns, so the procedure
		/// or view used must return all of them.
		/// </summary>
		protected override void SetColumnOrdinals()
		{
			m_DepForOrdinal = DataReader.GetOrdinal("DepFor");
			m_OwnerOrdinal = DataReader.GetOrdinal("Owner");
			m_NameOrdinal = DataReader.GetOrdinal("Name");
			m_SequenceOrdinal = DataReader.GetOrdinal("Sequence");
			m_ParentDepOrdinal = DataReader.GetOrdinal("ParentDep");
			m_ObjectNameOrdinal = DataReader.GetOrdinal("ObjectName");
			m_ObjectOwnerOrdinal = DataReader.GetOrdinal("ObjectOwner");
			m_ObjectTypeOrdinal = DataReader.GetOrdinal("ObjectType");
		}
		/// <summary>
		/// Runs the fixed procedure name below as a stored procedure; the returned bool comes from
		/// OpenReader.
		/// </summary>
		public bool SelectAll()
		{
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = factory.CreateCommand( Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_gp_schemaDependants_SelectAll_SelectAll";
			return OpenReader();
		}

		/// <summary>
		/// The query must not be null, because its TableName is read before anything else. An empty
		/// name is overwritten on the caller's Query with the generated view name.
		/// </summary>
		public bool SelectByQuery( Query queryDefinition )
		{
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = factory.CreateCommand( Connection, CommandType.Text );
			// if a table name was not supplied, then use the Generated View/Table as default
			if (queryDefinition.TableName.Length == 0)
				queryDefinition.TableName = "viewgp_schemaDependants_SelectAll";
			queryDefinition.BuildCommand( CommandSelect );
			return OpenReader();
		}
		/// <summary>
		/// Checks for null data for DepFor
		/// </summary>
		public bool IsDepForNull()
		{
			// Reads the current record only, so call it after the reader has moved to a row. The
			// other Is...Null methods work the same way.
			return DataRecord.IsDBNull(m_DepForOrdinal);
		}
		/// <summary>
		/// Checks for null data for Owner
		/// </summary>
		public bool IsOwnerNull()
		{
			return DataRecord.IsDBNull(m_OwnerOrdinal);
		}
		/// <summary>
		/// Checks for null data for Name
		/// </summary>
		public bool IsNameNull()
		{
			return DataRecord.IsDBNull(m_NameOrdinal);
		}
		/// <summary>
		/// Checks for null data for Sequence
		/// </summary>
		public bool IsSequenceNull()
		{
			return DataRecord.IsDBNull(m_SequenceOrdinal);
		}
		/// <summary>
		/// Checks for null data for ObjectName
		/// </summary>
		public bool IsObjectNameNull()
		{
			return DataRecord.IsDBNull(m_ObjectNameOrdinal);
		}
		/// <summary>
		/// Checks for null data for ObjectOwner
		/// </summary>
		public bool IsObjectOwnerNull()
		{
			return DataRecord.IsDBNull(m_ObjectOwnerOrdinal);
		}
		/// <summary>
		/// Checks for null data for ObjectType
		/// </summary>
		public bool IsObjectTypeNull()
		{
			return DataRecord.IsDBNull(m_ObjectTypeOrdinal);
		}
	}
}

/*
 * Reads dependency rows with eight columns. These are DepFor, Owner and Name strings, an integer
 * Sequence, a ParentDep flag, and the ObjectName, ObjectOwner and integer ObjectType of the
 * related object. The constructor obtains one connection. SelectAll runs a stored procedure, and
 * SelectByQuery runs a caller-built text command against a default view; both open the reader over
 * that connection. Properties then read the current record at positions that SetColumnOrdinals
 * finds by column name. The Is...Null methods let callers test for DBNull before a read that would
 * otherwise throw.
 */
#region StyleCop Suppression - generated code
#pragma warning disable 1591
#endregion

using System;
using System.Data;
using System.Data.SqlClient;
using System.Data.OleDb;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	public class schemaDependantsDataReaderBase : StronglyTypedDataReader
	{
		/// <summary>
		/// One position per column, shared by the matching property and Is...Null method. All are 0
		/// until SetColumnOrdinals sets them.
		/// </summary>
		protected int m_DepForOrdinal;
		protected int m_OwnerOrdinal;
		protected int m_NameOrdinal;
		protected int m_SequenceOrdinal;
		protected int m_ParentDepOrdinal;
		protected int m_ObjectNameOrdinal;
		protected int m_ObjectOwnerOrdinal;
		protected int m_ObjectTypeOrdinal;

		public schemaDependantsDataReaderBase()
		{
			DatabaseAccessObjectFactory daoFactory = CommonFactory.CreateDataObjectFactory();
			this.Connection = daoFactory.CreateConnection();
		}

		public string DepFor
		{
			get
			{    
				try
				{
					return (string)this.DataRecord[m_DepForOrdinal];
				}
				catch(InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
				}
			}
		}

		public string Owner
		{
			get
			{    
				try
				{
					return (string)this.DataRecord[m_OwnerOrdinal];
				}
				catch(InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
				}
			}
		}

		public string Name
		{
			get
			{    
				try
				{
					return (string)this.DataRecord[m_NameOrdinal];
				}
				catch(InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
				}
			}
		}

		public int Sequence
		{
			get
			{    
				try
				{
					// Sequence must hold an Int32 to unbox. A DBNull, Int16 or Int64 value all
					// throw InvalidCastException here.
					return (int)this.DataRecord[m_SequenceOrdinal];
				}
				catch(InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
				}
			}
		}

		public bool ParentDep
		{
			get
			{
				// There is no catch here and no IsParentDepNull method, so a DBNull ParentDep
				// throws InvalidCastException directly instead of StrongTypingException.
				return (bool)this.DataRecord[m_ParentDepOrdinal];
			}
		}

		public string ObjectName
		{
			get
			{    
				try
				{
					return (string)this.DataRecord[m_ObjectNameOrdinal];
				}
				catch(InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
				}
			}
		}

		public string ObjectOwner
		{
			get
			{    
				try
				{
					return (string)this.DataRecord[m_ObjectOwnerOrdinal];
				}
				catch(InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
				}
			}
		}

		public int ObjectType
		{
			get
			{    
				try
				{
					// ObjectType here is an integer, so a string value in that column fails the
					// cast and is reported through the DBNull message below.
					return (int)this.DataRecord[m_ObjectTypeOrdinal];
				}
				catch(InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
				}
			}
		}

		protected override void SetColumnOrdinals()
		{
			// Names must match the result set's column names. A missing one makes GetOrdinal
			// throw, so no column is left at position 0 unnoticed.
			m_DepForOrdinal = DataReader.GetOrdinal("DepFor");
			m_OwnerOrdinal = DataReader.GetOrdinal("Owner");
			m_NameOrdinal = DataReader.GetOrdinal("Name");
			m_SequenceOrdinal = DataReader.GetOrdinal("Sequence");
			m_ParentDepOrdinal = DataReader.GetOrdinal("ParentDep");
			m_ObjectNameOrdinal = DataReader.GetOrdinal("ObjectName");
			m_ObjectOwnerOrdinal = DataReader.GetOrdinal("ObjectOwner");
			m_ObjectTypeOrdinal = DataReader.GetOrdinal("ObjectType");
		}

		public bool SelectAll()
		{
			 DatabaseAccessObjectFactory daoFactory = CommonFactory.CreateDataObjectFactory();
			this.CommandSelect = daoFactory.CreateCommand(this.Connection, System.Data.CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_schemaDependants_SelectAll";
			return this.OpenReader();
		}

		public bool SelectByQuery(Query queryDefinition)
		{
			DatabaseAccessObjectFactory daoFactory = CommonFactory.CreateDataObjectFactory();
			this.CommandSelect = daoFactory.CreateCommand(this.Connection, System.Data.CommandType.Text);
			// The default is applied to the caller's Query object itself, so reusing that object
			// keeps "viewschemaDependants" as its table.
			if(queryDefinition.TableName.Length == 0)
				queryDefinition.TableName = "viewschemaDependants";

			queryDefinition.BuildCommand(CommandSelect);
			return this.OpenReader();
		}

		public bool IsDepForNull()
		{
			return this.DataRecord.IsDBNull(m_DepForOrdinal);
		}

		public bool IsOwnerNull()
		{
			return this.DataRecord.IsDBNull(m_OwnerOrdinal);
		}

		public bool IsNameNull()
		{
			return this.DataRecord.IsDBNull(m_NameOrdinal);
		}

		public bool IsSequenceNull()
		{
			return this.DataRecord.IsDBNull(m_SequenceOrdinal);
		}

		public bool IsObjectNameNull()
		{
			return this.DataRecord.IsDBNull(m_ObjectNameOrdinal);
		}

		public bool IsObjectOwnerNull()
		{
			return this.DataRecord.IsDBNull(m_ObjectOwnerOrdinal);
		}

		public bool IsObjectTypeNull()
		{
			return this.DataRecord.IsDBNull(m_ObjectTypeOrdinal);
		}

	} // End of Class

} // End of Namespace
#pragma warning restore 1591

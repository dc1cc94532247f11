/*
 * Reads naming-convention prefix rows, including the excluded prefix columns, as typed properties
 * over a data reader. A Select method builds CommandSelect on the connection from the constructor
 * and calls OpenReader. SetColumnOrdinals then caches every column position by name, and the
 * getters and IsXNull checks read the current record through those cached positions. Getters turn
 * the InvalidCastException from casting DBNull into a StrongTypingException, so nullable columns
 * should be tested with their IsXNull method before they are read.
 */
using System;
using RAD;
using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.DataAccess;
using System.Data.OleDb;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	public class tblOptionNamingConventionsDataReaderBase : global::RAD.AppFramework.Data.StronglyTypedDataReader
	{
		/// <summary>
		/// Cached column positions; each is 0 until SetColumnOrdinals runs, which would point every
		/// getter at the first column.
		/// </summary>
		protected int m_PrefixIDOrdinal;
		protected int m_ObjectTypeOrdinal;
		protected int m_DescriptionOrdinal;
		protected int m_PrefixValueOrdinal;
		protected int m_PrefixDefaultValueOrdinal;
		protected int m_OrderByIndexOrdinal;
		/// <summary>
		/// These two have no counterpart in the narrower reader over the SelectAll procedure
		/// result, and SetColumnOrdinals requires both names in the result.
		/// </summary>
		protected int m_ExcludedPrefixValueOrdinal;
		protected int m_ExcludedPrefixDefaultValueOrdinal;
        
		public tblOptionNamingConventionsDataReaderBase()
		{
                DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
                // Only creates the connection; the Select methods attach their commands to it.
                Connection = factory.CreateConnection();
		}

		public string PrefixID
		{
			get 
			{
				try
				{
					// A DBNull value fails the string cast and is rethrown below as
					// StrongTypingException, with the original as inner exception.
					return (string)DataRecord[m_PrefixIDOrdinal];
				}
				catch (InvalidCastException e)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		public string ObjectType
		{
			get 
			{
				try
				{
					return (string)DataRecord[m_ObjectTypeOrdinal];
				}
				catch (InvalidCastException e)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		public string Description
		{
			get 
			{
				try
				{
					return (string)DataRecord[m_DescriptionOrdinal];
				}
				catch (InvalidCastException e)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		public string PrefixValue
		{
			get 
			{
				try
				{
					return (string)DataRecord[m_PrefixValueOrdinal];
				}
				catch (InvalidCastException e)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		public string PrefixDefaultValue
		{
			get 
			{
				try
				{
					return (string)DataRecord[m_PrefixDefaultValueOrdinal];
				}
				catch (InvalidCastException e)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		public int OrderByIndex
		{
			get 
			{
				try
				{
					// Unboxing needs a stored Int32 exactly; DBNull fails here just as in the
					// string getters.
					return (int)DataRecord[m_OrderByIndexOrdinal];
				}
				catch (InvalidCastException e)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		public string ExcludedPrefixValue
		{
			get 
			{
				try
				{
					// As with the other getters, check IsExcludedPrefixValueNull first if the
					// column may hold DBNull.
					return (string)DataRecord[m_ExcludedPrefixValueOrdinal];
				}
				catch (InvalidCastException e)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		public string ExcludedPrefixDefaultValue
		{
			get 
			{
				try
				{
					return (string)DataRecord[m_ExcludedPrefixDefaultValueOrdinal];
				}
				catch (InvalidCastException e)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
        
	    protected override void SetColumnOrdinals() 
	    {
		    // Name lookup makes the order of columns irrelevant, but all eight names must appear
		    // in the result or GetOrdinal throws.
		    m_PrefixIDOrdinal              = DataReader.GetOrdinal("PrefixID");
		    m_ObjectTypeOrdinal            = DataReader.GetOrdinal("ObjectType");
		    m_DescriptionOrdinal           = DataReader.GetOrdinal("Description");
		    m_PrefixValueOrdinal           = DataReader.GetOrdinal("PrefixValue");
		    m_PrefixDefaultValueOrdinal    = DataReader.GetOrdinal("PrefixDefaultValue");
		    m_OrderByIndexOrdinal          = DataReader.GetOrdinal("OrderByIndex");
		    m_ExcludedPrefixValueOrdinal      = DataReader.GetOrdinal("ExcludedPrefixValue");
		    m_ExcludedPrefixDefaultValueOrdinal = DataReader.GetOrdinal("ExcludedPrefixDefaultValue");
	    }

        public bool SelectAll()
        {
				DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
				// Each Select call builds a new command and replaces CommandSelect, so OpenReader
				// runs only the one set last.
				CommandSelect = factory.CreateCommand(Connection, System.Data.CommandType.StoredProcedure);
				CommandSelect.CommandText = "gp_tblOptionNamingConventions_SelectAll";
            return OpenReader();
        }
    	
        public bool SelectByQuery(global::RAD.AppFramework.QueryObjects.Query queryDefinition)
        {
				DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
				CommandSelect = factory.CreateCommand(Connection, System.Data.CommandType.Text);
				// queryDefinition must not be null; an empty TableName is set to the default view
				// name on the caller's own Query object, which keeps it afterwards.
				if (queryDefinition.TableName.Length == 0)
				queryDefinition.TableName = "viewtblOptionNamingConventions";
				queryDefinition.BuildCommand(CommandSelect);
                return OpenReader();
        }

        public bool SelectByPrefixID(string PrefixID)
        {
				DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
				CommandSelect = factory.CreateCommand(Connection, System.Data.CommandType.StoredProcedure);
				CommandSelect.CommandText = "gp_tblOptionNamingConventions_SelectByPrefixID";
				// PrefixID goes out as a VarWChar parameter declared ten characters wide.
				CommandSelect.Parameters.Add(factory.CreateCommandParameter("@PrefixID", OleDbType.VarWChar, 10, PrefixID));
                return OpenReader();
        }
        
		public bool IsPrefixIDNull()
		{
			return DataRecord.IsDBNull(m_PrefixIDOrdinal);
		}
        
		public bool IsObjectTypeNull()
		{
			return DataRecord.IsDBNull(m_ObjectTypeOrdinal);
		}
        
		public bool IsDescriptionNull()
		{
			return DataRecord.IsDBNull(m_DescriptionOrdinal);
		}
        
		public bool IsPrefixValueNull()
		{
			return DataRecord.IsDBNull(m_PrefixValueOrdinal);
		}
        
		public bool IsPrefixDefaultValueNull()
		{
			return DataRecord.IsDBNull(m_PrefixDefaultValueOrdinal);
		}
        
		public bool IsOrderByIndexNull()
		{
			return DataRecord.IsDBNull(m_OrderByIndexOrdinal);
		}
        
		public bool IsExcludedPrefixValueNull()
		{
			// Like the other null checks, this reads the current record, so it needs an open
			// reader and filled ordinals.
			return DataRecord.IsDBNull(m_ExcludedPrefixValueOrdinal);
		}
        
		public bool IsExcludedPrefixDefaultValueNull()
		{
			return DataRecord.IsDBNull(m_ExcludedPrefixDefaultValueOrdinal);
		}
        
	}
}

/*
 * Reads naming-convention prefix rows as typed properties over a data reader. One of the Select
 * methods builds CommandSelect on the connection made in the constructor and calls OpenReader.
 * SetColumnOrdinals caches each column's position by name, and the properties and IsXNull checks
 * then read the current record through those cached positions. Getters turn the
 * InvalidCastException from casting DBNull into a StrongTypingException, so nullable columns
 * should be tested with their IsXNull method first.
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
	public class gp_tblOptionNamingConventions_SelectAllDataReaderBase : global::RAD.AppFramework.Data.StronglyTypedDataReader
	{
		/// <summary>
		/// Column positions filled by SetColumnOrdinals; until then each is 0, so a getter would
		/// read the first column.
		/// </summary>
		protected int m_PrefixIDOrdinal;
		protected int m_ObjectTypeOrdinal;
		protected int m_DescriptionOrdinal;
		protected int m_PrefixValueOrdinal;
		protected int m_PrefixDefaultValueOrdinal;
		protected int m_OrderByIndexOrdinal;
        
		public gp_tblOptionNamingConventions_SelectAllDataReaderBase()
		{
                // A fresh connection from the shared factory, which the Select methods later build
                // their commands on.
                DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
                Connection = factory.CreateConnection();
		}

		public string PrefixID
		{
			get 
			{
				try
				{
					// Casting DBNull.Value to string throws InvalidCastException, which is
					// rewrapped below with a DBNull message and the original as inner exception.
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
					// Unboxing needs a stored Int32 exactly; a DBNull value fails the cast and
					// ends in the catch below.
					return (int)DataRecord[m_OrderByIndexOrdinal];
				}
				catch (InvalidCastException e)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
        
	    protected override void SetColumnOrdinals() 
	    {
		    // Each column is looked up by name, so the order of columns in the result does not
		    // matter, but all six names must be present or GetOrdinal throws.
		    m_PrefixIDOrdinal              = DataReader.GetOrdinal("PrefixID");
		    m_ObjectTypeOrdinal            = DataReader.GetOrdinal("ObjectType");
		    m_DescriptionOrdinal           = DataReader.GetOrdinal("Description");
		    m_PrefixValueOrdinal           = DataReader.GetOrdinal("PrefixValue");
		    m_PrefixDefaultValueOrdinal    = DataReader.GetOrdinal("PrefixDefaultValue");
		    m_OrderByIndexOrdinal          = DataReader.GetOrdinal("OrderByIndex");
	    }

        public bool SelectAll()
        {
				DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
				// Each Select call makes a new command and replaces CommandSelect, so OpenReader
				// runs whichever command was set last.
				CommandSelect = factory.CreateCommand(Connection, System.Data.CommandType.StoredProcedure);
				CommandSelect.CommandText = "gp_gp_tblOptionNamingConventions_SelectAll_SelectAll";
            return OpenReader();
        }
    	
        public bool SelectByQuery(global::RAD.AppFramework.QueryObjects.Query queryDefinition)
        {
				DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
				CommandSelect = factory.CreateCommand(Connection, System.Data.CommandType.Text);
				// queryDefinition must not be null; an empty TableName is defaulted here on the
				// caller's own Query object, which keeps this table name afterwards.
				if (queryDefinition.TableName.Length == 0)
				queryDefinition.TableName = "viewgp_tblOptionNamingConventions_SelectAll";
				queryDefinition.BuildCommand(CommandSelect);
                return OpenReader();
        }

        public bool SelectByPrefixID(string PrefixID)
        {
				DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
				CommandSelect = factory.CreateCommand(Connection, System.Data.CommandType.StoredProcedure);
				CommandSelect.CommandText = "gp_gp_tblOptionNamingConventions_SelectAll_SelectByPrefixID";
				// PrefixID is sent as a VarWChar parameter declared ten characters wide.
				CommandSelect.Parameters.Add(factory.CreateCommandParameter("@PrefixID", OleDbType.VarWChar, 10, PrefixID));
                return OpenReader();
        }
        
		public bool IsPrefixIDNull()
		{
			// Reads the current record, so it needs the same open reader and filled ordinals as
			// the getters.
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
        
	}
}

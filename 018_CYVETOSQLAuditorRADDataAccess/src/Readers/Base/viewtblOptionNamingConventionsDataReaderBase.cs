using System;
using System.Data;

using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;

using System.Data.OleDb;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	/// <summary>
	/// This class takes care of the core implementation of data access.
	/// The core implementation is kept apart from the super class "viewtblOptionNamingConventionsDataReader" so that it can be
	/// easily regenerated if we need to move forward.  If we put the core implementation
	/// in viewtblOptionNamingConventionsDataReader then it would eventually become a problem when rebuilding 
	/// becaus we'd need to rewrite viewtblOptionNamingConventionsDataReader which isn't very practical if
	/// all of our customizations were within.
	/// </summary>
	public class viewtblOptionNamingConventionsDataReaderBase : StronglyTypedDataReader
	{
		#region Member Variables
		/// <summary>
		/// Filled by SetColumnOrdinals after the reader opens.
		/// </summary>
		protected int m_PrefixIDOrdinal;
		protected int m_ObjectTypeOrdinal;
		protected int m_DescriptionOrdinal;
		protected int m_PrefixValueOrdinal;
		protected int m_PrefixDefaultValueOrdinal;
		protected int m_OrderByIndexOrdinal;
		#endregion

		#region Constructor
		public viewtblOptionNamingConventionsDataReaderBase() 
		{
			// Get connection string from web.config/app.config
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();
			// Create a connection 
			base.Connection = dataObjectFactory.CreateConnection();
		}
		#endregion

		#region Public Properties

		public string PrefixID
		{
			get
			{
				try
				{	
					return (string) DataRecord[m_PrefixIDOrdinal];
				}
				catch (InvalidCastException ex)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
				}

			}
		}

		public string ObjectType
		{
			get
			{
				try
				{	
					return (string) DataRecord[m_ObjectTypeOrdinal];
				}
				catch (InvalidCastException ex)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
				}

			}
		}

		public string Description
		{
			get
			{
				try
				{	
					return (string) DataRecord[m_DescriptionOrdinal];
				}
				catch (InvalidCastException ex)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
				}

			}
		}

		public string PrefixValue
		{
			get
			{
				try
				{	
					return (string) DataRecord[m_PrefixValueOrdinal];
				}
				catch (InvalidCastException ex)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
				}

			}
		}

		public string PrefixDefaultValue
		{
			get
			{
				try
				{	
					return (string) DataRecord[m_PrefixDefaultValueOrdinal];
				}
				catch (InvalidCastException ex)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
				}

			}
		}

		public int OrderByIndex
		{
			get
			{
				try
				{	
					// Unboxing needs a 32-bit integer column; DBNull or another numeric type is
					// rethrown as StrongTypingException.
					return (int) DataRecord[m_OrderByIndexOrdinal];
				}
				catch (InvalidCastException ex)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
				}

			}
		}

		#endregion

		#region SetColumnOrdinals method
		/// <summary>
		/// Every listed column must come back from the view or procedure, or GetOrdinal throws.
		/// </summary>
		protected override void SetColumnOrdinals()
		{
			m_PrefixIDOrdinal = DataReader.GetOrdinal("PrefixID");
			m_ObjectTypeOrdinal = DataReader.GetOrdinal("ObjectType");
			m_DescriptionOrdinal = DataReader.GetOrdinal("Description");
			m_PrefixValueOrdinal = DataReader.GetOrdinal("PrefixValue");
			m_PrefixDefaultValueOrdinal = DataReader.GetOrdinal("PrefixDefaultValue");
			m_OrderByIndexOrdinal = DataReader.GetOrdinal("OrderByIndex");
		}
		#endregion

		#region SelectAll method
		public bool SelectAll()
		{
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();

			// Get a command 
			base.CommandSelect = dataObjectFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			// Set the command text (stored procedure name or SQL statement)
			base.CommandSelect.CommandText = "gp_viewtblOptionNamingConventions_SelectAll";

			return base.OpenReader();
		}
		#endregion
		#region SelectByQuery method
		/// <summary>
		/// An empty TableName on the passed query is overwritten in place with the default view
		/// name.
		/// </summary>
		public bool SelectByQuery(Query queryDefinition)
		{
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();

			base.CommandSelect = dataObjectFactory.CreateCommand(Connection, CommandType.Text);

			// Need to check if tablename is not empty in case the user has used the constructor 
			// which allows you to set the source 
			if (queryDefinition.TableName.Length == 0) 
			{
				queryDefinition.TableName = "viewviewtblOptionNamingConventions";
			}

			queryDefinition.BuildCommand(base.CommandSelect);

			return base.OpenReader();
		}
		#endregion


		#region SelectByPrefixID
		/// <summary>
		/// PrefixID is declared as VarWChar of size 10, so longer values may be cut or rejected by
		/// the provider.
		/// </summary>
		public bool SelectByPrefixID(string PrefixID)
		{
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();

			// Get a command 
			base.CommandSelect = dataObjectFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			
			// Set the command text (stored procedure name or SQL statement)
			base.CommandSelect.CommandText = "gp_viewtblOptionNamingConventions_SelectByPrefixID";
			
			//Add parameters
			base.CommandSelect.Parameters.Add(dataObjectFactory.CreateCommandParameter("@PrefixID", OleDbType.VarWChar, 10, PrefixID));

			return base.OpenReader();
		}
		#endregion


		#region Null and Not Null Methods

		/// <summary>
		/// Call before the matching property, since each getter throws StrongTypingException on
		/// DBNull.
		/// </summary>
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
		#endregion
	}
}

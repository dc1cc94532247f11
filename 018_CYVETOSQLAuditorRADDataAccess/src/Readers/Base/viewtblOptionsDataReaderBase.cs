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
	/// The core implementation is kept apart from the super class "viewtblOptionsDataReader" so that it can be
	/// easily regenerated if we need to move forward.  If we put the core implementation
	/// in viewtblOptionsDataReader then it would eventually become a problem when rebuilding 
	/// becaus we'd need to rewrite viewtblOptionsDataReader which isn't very practical if
	/// all of our customizations were within.
	/// </summary>
	public class viewtblOptionsDataReaderBase : StronglyTypedDataReader
	{
		#region Member Variables
		/// <summary>
		/// Filled by SetColumnOrdinals after the reader opens.
		/// </summary>
		protected int m_OptionIDOrdinal;
		protected int m_OptionValueOrdinal;
		#endregion

		#region Constructor
		public viewtblOptionsDataReaderBase() 
		{
			// Get connection string from web.config/app.config
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();
			// Create a connection 
			base.Connection = dataObjectFactory.CreateConnection();
		}
		#endregion

		#region Public Properties

		public string OptionID
		{
			get
			{
				try
				{	
					// DBNull fails the string cast and is rethrown as StrongTypingException; check
					// IsOptionIDNull first.
					return (string) DataRecord[m_OptionIDOrdinal];
				}
				catch (InvalidCastException ex)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
				}

			}
		}

		public string OptionValue
		{
			get
			{
				try
				{	
					return (string) DataRecord[m_OptionValueOrdinal];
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
		/// GetOrdinal throws if OptionID or OptionValue is missing from the result set.
		/// </summary>
		protected override void SetColumnOrdinals()
		{
			m_OptionIDOrdinal = DataReader.GetOrdinal("OptionID");
			m_OptionValueOrdinal = DataReader.GetOrdinal("OptionValue");
		}
		#endregion

		#region SelectAll method
		public bool SelectAll()
		{
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();

			// Get a command 
			base.CommandSelect = dataObjectFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			// Set the command text (stored procedure name or SQL statement)
			base.CommandSelect.CommandText = "gp_viewtblOptions_SelectAll";

			return base.OpenReader();
		}
		#endregion
		#region SelectByQuery method
		/// <summary>
		/// An empty TableName on the query is replaced in place by the default view name.
		/// </summary>
		public bool SelectByQuery(Query queryDefinition)
		{
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();

			base.CommandSelect = dataObjectFactory.CreateCommand(Connection, CommandType.Text);

			// Need to check if tablename is not empty in case the user has used the constructor 
			// which allows you to set the source 
			if (queryDefinition.TableName.Length == 0) 
			{
				queryDefinition.TableName = "viewviewtblOptions";
			}

			queryDefinition.BuildCommand(base.CommandSelect);

			return base.OpenReader();
		}
		#endregion


		#region SelectByOptionID
		/// <summary>
		/// OptionID is declared as VarWChar of size 50, so longer values may be cut or rejected by
		/// the provider.
		/// </summary>
		public bool SelectByOptionID(string OptionID)
		{
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();

			// Get a command 
			base.CommandSelect = dataObjectFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			
			// Set the command text (stored procedure name or SQL statement)
			base.CommandSelect.CommandText = "gp_viewtblOptions_SelectByOptionID";
			
			//Add parameters
			base.CommandSelect.Parameters.Add(dataObjectFactory.CreateCommandParameter("@OptionID", OleDbType.VarWChar, 50, OptionID));

			return base.OpenReader();
		}
		#endregion


		#region Null and Not Null Methods

		/// <summary>
		/// Check these before the matching property, which throws on DBNull.
		/// </summary>
		public bool IsOptionIDNull()
		{
			return DataRecord.IsDBNull(m_OptionIDOrdinal);
		}

		public bool IsOptionValueNull()
		{
			return DataRecord.IsDBNull(m_OptionValueOrdinal);
		}
		#endregion
	}
}

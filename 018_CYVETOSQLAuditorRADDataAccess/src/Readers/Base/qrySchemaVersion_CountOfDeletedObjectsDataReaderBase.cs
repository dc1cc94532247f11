using System;
using System.Data;

using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;

using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	/// <summary>
	/// This class takes care of the core implementation of data access.
	/// The core implementation is kept apart from the super class "qrySchemaVersion_CountOfDeletedObjectsDataReader" so that it can be
	/// easily regenerated if we need to move forward.  If we put the core implementation
	/// in qrySchemaVersion_CountOfDeletedObjectsDataReader then it would eventually become a problem when rebuilding 
	/// becaus we'd need to rewrite qrySchemaVersion_CountOfDeletedObjectsDataReader which isn't very practical if
	/// all of our customizations were within.
	/// </summary>
	public class qrySchemaVersion_CountOfDeletedObjectsDataReaderBase : StronglyTypedDataReader
	{
		#region Member Variables
		/// <summary>
		/// Set by SetColumnOrdinals once the reader is open; the result set must hold a
		/// CountOfDeletedObjects column.
		/// </summary>
		protected int m_CountOfDeletedObjectsOrdinal;
		#endregion

		#region Constructor
		public qrySchemaVersion_CountOfDeletedObjectsDataReaderBase() 
		{
			// Get connection string from web.config/app.config
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();
			// Create a connection 
			base.Connection = dataObjectFactory.CreateConnection();
		}
		#endregion

		#region Public Properties

		/// <summary>
		/// Throws StrongTypingException when the count is DBNull, and also when the column is not a
		/// 32-bit integer, since both fail the unboxing cast.
		/// </summary>
		public int CountOfDeletedObjects
		{
			get
			{
				try
				{	
					return (int) DataRecord[m_CountOfDeletedObjectsOrdinal];
				}
				catch (InvalidCastException ex)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
				}

			}
		}

		#endregion

		#region SetColumnOrdinals method
		protected override void SetColumnOrdinals()
		{
			// GetOrdinal throws when the column is absent from the result set.
			m_CountOfDeletedObjectsOrdinal = DataReader.GetOrdinal("CountOfDeletedObjects");
		}
		#endregion

		#region SelectAll method
		public bool SelectAll()
		{
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();

			// Get a command 
			base.CommandSelect = dataObjectFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			// Set the command text (stored procedure name or SQL statement)
			base.CommandSelect.CommandText = "gp_qrySchemaVersion_CountOfDeletedObjects_SelectAll";

			return base.OpenReader();
		}
		#endregion
		#region SelectByQuery method
		/// <summary>
		/// An empty TableName on the query is replaced in place with the default view name before
		/// the command is built.
		/// </summary>
		public bool SelectByQuery(Query queryDefinition)
		{
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();

			base.CommandSelect = dataObjectFactory.CreateCommand(Connection, CommandType.Text);

			// Need to check if tablename is not empty in case the user has used the constructor 
			// which allows you to set the source 
			if (queryDefinition.TableName.Length == 0) 
			{
				queryDefinition.TableName = "viewqrySchemaVersion_CountOfDeletedObjects";
			}

			queryDefinition.BuildCommand(base.CommandSelect);

			return base.OpenReader();
		}
		#endregion



		#region Null and Not Null Methods

		/// <summary>
		/// Check this before reading CountOfDeletedObjects, which throws on DBNull.
		/// </summary>
		public bool IsCountOfDeletedObjectsNull()
		{
			return DataRecord.IsDBNull(m_CountOfDeletedObjectsOrdinal);
		}
		#endregion
	}
}

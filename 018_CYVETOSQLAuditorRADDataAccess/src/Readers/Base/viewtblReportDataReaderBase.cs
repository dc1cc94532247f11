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
	/// The core implementation is kept apart from the super class "viewtblReportDataReader" so that it can be
	/// easily regenerated if we need to move forward.  If we put the core implementation
	/// in viewtblReportDataReader then it would eventually become a problem when rebuilding 
	/// becaus we'd need to rewrite viewtblReportDataReader which isn't very practical if
	/// all of our customizations were within.
	/// </summary>
	public class viewtblReportDataReaderBase : StronglyTypedDataReader
	{
		#region Member Variables
		/// <summary>
		/// All ordinals are filled in SetColumnOrdinals after the reader opens.
		/// </summary>
		protected int m_ReportItemIDOrdinal;
		protected int m_ObjectIDOrdinal;
		protected int m_NameOrdinal;
		protected int m_CategoryIDOrdinal;
		protected int m_SummaryOrdinal;
		protected int m_RuleIDOrdinal;
		protected int m_ParentNameOrdinal;
		protected int m_ObjectNameOrdinal;
		#endregion

		#region Constructor
		public viewtblReportDataReaderBase() 
		{
			// Get connection string from web.config/app.config
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();
			// Create a connection 
			base.Connection = dataObjectFactory.CreateConnection();
		}
		#endregion

		#region Public Properties

		public int ReportItemID
		{
			get
			{
				// No try block here, so a DBNull ReportItemID raises InvalidCastException rather
				// than StrongTypingException, and there is no IsReportItemIDNull method.
				return (int) DataRecord[m_ReportItemIDOrdinal];
			}
		}

		public int ObjectID
		{
			get
			{
				try
				{	
					// A DBNull or non-int value fails the cast and is rethrown as
					// StrongTypingException; call IsObjectIDNull first.
					return (int) DataRecord[m_ObjectIDOrdinal];
				}
				catch (InvalidCastException ex)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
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
				catch (InvalidCastException ex)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
				}

			}
		}

		public int CategoryID
		{
			get
			{
				try
				{	
					return (int) DataRecord[m_CategoryIDOrdinal];
				}
				catch (InvalidCastException ex)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
				}

			}
		}

		public string Summary
		{
			get
			{
				try
				{	
					return (string) DataRecord[m_SummaryOrdinal];
				}
				catch (InvalidCastException ex)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
				}

			}
		}

		/// <summary>
		/// RuleID is read as a string, so the column must come back as text, not a number.
		/// </summary>
		public string RuleID
		{
			get
			{
				try
				{	
					return (string) DataRecord[m_RuleIDOrdinal];
				}
				catch (InvalidCastException ex)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
				}

			}
		}

		public string ParentName
		{
			get
			{
				try
				{	
					return (string) DataRecord[m_ParentNameOrdinal];
				}
				catch (InvalidCastException ex)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
				}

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
				catch (InvalidCastException ex)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
				}

			}
		}

		#endregion

		#region SetColumnOrdinals method
		/// <summary>
		/// Every listed column must be present in the result set or GetOrdinal throws.
		/// </summary>
		protected override void SetColumnOrdinals()
		{
			m_ReportItemIDOrdinal = DataReader.GetOrdinal("ReportItemID");
			m_ObjectIDOrdinal = DataReader.GetOrdinal("ObjectID");
			m_NameOrdinal = DataReader.GetOrdinal("Name");
			m_CategoryIDOrdinal = DataReader.GetOrdinal("CategoryID");
			m_SummaryOrdinal = DataReader.GetOrdinal("Summary");
			m_RuleIDOrdinal = DataReader.GetOrdinal("RuleID");
			m_ParentNameOrdinal = DataReader.GetOrdinal("ParentName");
			m_ObjectNameOrdinal = DataReader.GetOrdinal("ObjectName");
		}
		#endregion

		#region SelectAll method
		public bool SelectAll()
		{
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();

			// Get a command 
			base.CommandSelect = dataObjectFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			// Set the command text (stored procedure name or SQL statement)
			base.CommandSelect.CommandText = "gp_viewtblReport_SelectAll";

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
				queryDefinition.TableName = "viewviewtblReport";
			}

			queryDefinition.BuildCommand(base.CommandSelect);

			return base.OpenReader();
		}
		#endregion


		#region SelectByReportItemID
		/// <summary>
		/// ReportItemID is sent as an OLE DB Integer parameter; the result is the return of
		/// OpenReader.
		/// </summary>
		public bool SelectByReportItemID(int ReportItemID)
		{
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();

			// Get a command 
			base.CommandSelect = dataObjectFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			
			// Set the command text (stored procedure name or SQL statement)
			base.CommandSelect.CommandText = "gp_viewtblReport_SelectByReportItemID";
			
			//Add parameters
			base.CommandSelect.Parameters.Add(dataObjectFactory.CreateCommandParameter("@ReportItemID", OleDbType.Integer, ReportItemID));

			return base.OpenReader();
		}
		#endregion


		#region Null and Not Null Methods

		/// <summary>
		/// Use before reading ObjectID, whose getter throws on DBNull.
		/// </summary>
		public bool IsObjectIDNull()
		{
			return DataRecord.IsDBNull(m_ObjectIDOrdinal);
		}

		public bool IsNameNull()
		{
			return DataRecord.IsDBNull(m_NameOrdinal);
		}

		public bool IsCategoryIDNull()
		{
			return DataRecord.IsDBNull(m_CategoryIDOrdinal);
		}

		public bool IsSummaryNull()
		{
			return DataRecord.IsDBNull(m_SummaryOrdinal);
		}

		public bool IsRuleIDNull()
		{
			return DataRecord.IsDBNull(m_RuleIDOrdinal);
		}

		public bool IsParentNameNull()
		{
			return DataRecord.IsDBNull(m_ParentNameOrdinal);
		}

		public bool IsObjectNameNull()
		{
			return DataRecord.IsDBNull(m_ObjectNameOrdinal);
		}
		#endregion
	}
}

/*
 * Reads report item rows as typed properties. Each row has an integer item ID, integer object and
 * category IDs, and text columns for name, summary, rule ID, parent name and object name. The
 * constructor takes a connection from the common factory. A Select method loads CommandSelect with
 * a command on that connection and calls OpenReader, and the getters then read the current record
 * through ordinals cached by SetColumnOrdinals. Every column except ReportItemID has an Is...Null
 * check, and its getter wraps a failed cast in StrongTypingException.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
    using System;
    using global::RAD.AppFramework;
    using global::RAD.AppFramework.Data;
    using System.Data;
    using System.Data.OleDb;
    using CYVETO.SQLAuditor.RAD.Common;
    using global::RAD.AppFramework.QueryObjects;

    public class gp_tblReport_SelectAllDataReaderBase :
        StronglyTypedDataReader
    {
        /// <summary>
        /// Cached column positions, assigned by name in SetColumnOrdinals. Each holds 0 until then,
        /// which would point every getter at the first column.
        /// </summary>
        protected int m_ReportItemIDOrdinal;
        protected int m_ObjectIDOrdinal;
        protected int m_NameOrdinal;
        protected int m_CategoryIDOrdinal;
        protected int m_SummaryOrdinal;
        protected int m_RuleIDOrdinal;
        protected int m_ParentNameOrdinal;
        protected int m_ObjectNameOrdinal;

        /// <summary>
        /// Binds only the connection. CommandSelect stays unset until SelectAll, SelectByQuery or
        /// SelectByReportItemID runs, and whichever runs last decides what OpenReader executes.
        /// </summary>
        public gp_tblReport_SelectAllDataReaderBase() : base()
        {
             DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
             Connection = factory.CreateConnection();
        }

        public int ReportItemID
        {
            get
            {
                // Unlike the other getters there is no catch and no null check for this column. A
                // DBNull, or a value not boxed as exactly Int32, raises InvalidCastException
                // directly.
                return (int)this.DataRecord[m_ReportItemIDOrdinal];
            }
        }

        public int ObjectID
        {
            get
            {
                 // Unboxing to int succeeds only for a boxed Int32. DBNull, and also an integer
                 // stored as Int16 or Int64, lands in the catch and is reported with the DBNull
                 // message.
                 try
                 {
                     return (int)this.DataRecord[m_ObjectIDOrdinal];
                 }
                 catch (InvalidCastException ex)
                 {
                     throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
                 }
            }
        }

        public string Name
        {
            get
            {
                 // DBNull in the Name column fails the string cast and becomes
                 // StrongTypingException, so check IsNameNull first.
                 try
                 {
                     return (string)this.DataRecord[m_NameOrdinal];
                 }
                 catch (InvalidCastException ex)
                 {
                     throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
                 }
            }
        }

        public int CategoryID
        {
            get
            {
                 try
                 {
                     return (int)this.DataRecord[m_CategoryIDOrdinal];
                 }
                 catch (InvalidCastException ex)
                 {
                     throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
                 }
            }
        }

        public string Summary
        {
            get
            {
                 try
                 {
                     return (string)this.DataRecord[m_SummaryOrdinal];
                 }
                 catch (InvalidCastException ex)
                 {
                     throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
                 }
            }
        }

        public string RuleID
        {
            get
            {
                 // RuleID is read as text. A column holding a number would fail this cast rather
                 // than be converted.
                 try
                 {
                     return (string)this.DataRecord[m_RuleIDOrdinal];
                 }
                 catch (InvalidCastException ex)
                 {
                     throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
                 }
            }
        }

        public string ParentName
        {
            get
            {
                 try
                 {
                     return (string)this.DataRecord[m_ParentNameOrdinal];
                 }
                 catch (InvalidCastException ex)
                 {
                     throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
                 }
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
                 catch (InvalidCastException ex)
                 {
                     throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
                 }
            }
        }

		/// <summary>
		/// All eight column names must be present in the result set, whichever Select method
		/// produced it. The ordinals are stored by name, so the lookup order does not matter.
		/// </summary>
		protected override void SetColumnOrdinals()
		{
				m_ReportItemIDOrdinal = this.DataReader.GetOrdinal("ReportItemID");
				m_ObjectIDOrdinal = this.DataReader.GetOrdinal("ObjectID");
				m_NameOrdinal = this.DataReader.GetOrdinal("Name");
				m_CategoryIDOrdinal = this.DataReader.GetOrdinal("CategoryID");
				m_SummaryOrdinal = this.DataReader.GetOrdinal("Summary");
				m_RuleIDOrdinal = this.DataReader.GetOrdinal("RuleID");
				m_ParentNameOrdinal = this.DataReader.GetOrdinal("ParentName");
				m_ObjectNameOrdinal = this.DataReader.GetOrdinal("ObjectName");
		}

        /// <summary>
        /// Uses a parameterless stored procedure. OpenReader's result is returned unchanged.
        /// </summary>
        public bool SelectAll()
        {
            DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
            this.CommandSelect = factory.CreateCommand(Connection, CommandType.StoredProcedure);
            this.CommandSelect.CommandText = "gp_gp_tblReport_SelectAll_SelectAll";

            return this.OpenReader();
        }

		public bool SelectByQuery( Query queryDefinition )
		{
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
			this.CommandSelect = factory.CreateCommand(Connection, CommandType.Text);
			// Fills in the view name only when the caller left TableName empty. The change is
			// written onto the caller's Query object, and a null TableName would throw at Length.
			if(queryDefinition.TableName.Length == 0) {queryDefinition.TableName = "viewgp_tblReport_SelectAll";}			
			// The query object writes its text and parameters into CommandSelect. It needs the
			// table name settled first, which is why the default is applied before this call.
			queryDefinition.BuildCommand( CommandSelect );
			return this.OpenReader();
		}

        
///<summary>
/// Selects the gp_tblReport_SelectAll table by the primary key
///</summary>
        public bool SelectByReportItemID( int ReportItemID )
        {
            DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();

            this.CommandSelect = factory.CreateCommand(Connection, CommandType.StoredProcedure);
            this.CommandSelect.CommandText = "gp_gp_tblReport_SelectAll_SelectByReportItemID";
            // The key is sent as OleDbType.Integer with no size argument, unlike the text keys in
            // the other readers, which carry a length.
            this.CommandSelect.Parameters.Add( factory.CreateCommandParameter("@ReportItemID", OleDbType.Integer, ReportItemID) );

            return this.OpenReader();
        }

         /// <summary>
         /// There is no IsReportItemIDNull. The other seven columns each get a check that reads the
         /// cached ordinal and does not throw.
         /// </summary>
         public bool IsObjectIDNull( )
         {
             return this.DataRecord.IsDBNull(m_ObjectIDOrdinal);
         }
         public bool IsNameNull( )
         {
             return this.DataRecord.IsDBNull(m_NameOrdinal);
         }
         public bool IsCategoryIDNull( )
         {
             return this.DataRecord.IsDBNull(m_CategoryIDOrdinal);
         }
         public bool IsSummaryNull( )
         {
             return this.DataRecord.IsDBNull(m_SummaryOrdinal);
         }
         public bool IsRuleIDNull( )
         {
             return this.DataRecord.IsDBNull(m_RuleIDOrdinal);
         }
         public bool IsParentNameNull( )
         {
             return this.DataRecord.IsDBNull(m_ParentNameOrdinal);
         }
         public bool IsObjectNameNull( )
         {
             return this.DataRecord.IsDBNull(m_ObjectNameOrdinal);
         }
        }
}

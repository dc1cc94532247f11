/*
 * Reads rows of two text columns, Name and Summary, from a parameterless stored procedure or from
 * a query built against a default view. The constructor binds a connection from the common
 * factory. A Select method sets CommandSelect on that connection and calls OpenReader, and the
 * getters index the current record with ordinals cached by name in SetColumnOrdinals.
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

    public class qryValidateDefaultNameDataReaderBase :
        StronglyTypedDataReader
    {
        /// <summary>
        /// Both hold 0 until SetColumnOrdinals assigns them, so they point at the first column
        /// before then.
        /// </summary>
        protected int m_NameOrdinal;
        protected int m_SummaryOrdinal;

        public qryValidateDefaultNameDataReaderBase() : base()
        {
             DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
             Connection = factory.CreateConnection();
        }

        public string Name
        {
            get
            {
                 // A DBNull name fails the string cast, which is rewrapped as
                 // StrongTypingException with the cause kept. Call IsNameNull first when the name
                 // may be missing.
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

		/// <summary>
		/// Both columns must exist by these exact names in whichever result set was opened.
		/// </summary>
		protected override void SetColumnOrdinals()
		{
				m_NameOrdinal = this.DataReader.GetOrdinal("Name");
				m_SummaryOrdinal = this.DataReader.GetOrdinal("Summary");
		}

        public bool SelectAll()
        {
            DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
            this.CommandSelect = factory.CreateCommand(Connection, CommandType.StoredProcedure);
            this.CommandSelect.CommandText = "gp_qryValidateDefaultName_SelectAll";

            // The result of OpenReader is returned unchanged. This reader offers no key-based
            // select.
            return this.OpenReader();
        }

		public bool SelectByQuery( Query queryDefinition )
		{
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
			this.CommandSelect = factory.CreateCommand(Connection, CommandType.Text);
			// An empty TableName becomes the view name on the caller's own Query object. A null
			// TableName would throw at Length.
			if(queryDefinition.TableName.Length == 0) {queryDefinition.TableName = "viewqryValidateDefaultName";}			
			queryDefinition.BuildCommand( CommandSelect );
			return this.OpenReader();
		}

         /// <summary>
         /// These checks use the same cached ordinals but return a flag where the getters would
         /// throw.
         /// </summary>
         public bool IsNameNull( )
         {
             return this.DataRecord.IsDBNull(m_NameOrdinal);
         }
         public bool IsSummaryNull( )
         {
             return this.DataRecord.IsDBNull(m_SummaryOrdinal);
         }
        }
}

/*
 * Reads rows of four text columns (object type, name, summary and parent name) as typed string
 * properties. The constructor binds a connection from the common factory. SelectAll or
 * SelectByQuery then sets CommandSelect on that connection and calls OpenReader. Column positions
 * are cached by name in SetColumnOrdinals and shared by the getters and the Is...Null checks.
 * Every column has a null check, and every getter turns a failed cast into StrongTypingException.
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

    public class qryScriptRuleObjectNameHasSpaceDataReaderBase :
        StronglyTypedDataReader
    {
        /// <summary>
        /// Ordinals filled by SetColumnOrdinals. Until then each is 0, so any getter would read the
        /// first column.
        /// </summary>
        protected int m_ObjectTypeOrdinal;
        protected int m_NameOrdinal;
        protected int m_SummaryOrdinal;
        protected int m_ParentNameOrdinal;

        /// <summary>
        /// Sets only the connection. The command is created later by a Select method, and the last
        /// one called replaces CommandSelect.
        /// </summary>
        public qryScriptRuleObjectNameHasSpaceDataReaderBase() : base()
        {
             DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
             Connection = factory.CreateConnection();
        }

        public string ObjectType
        {
            get
            {
                 // Casting DBNull.Value to string throws InvalidCastException. It is rewrapped
                 // with the original as the inner exception, so callers check IsObjectTypeNull
                 // first on rows that may lack a type.
                 try
                 {
                     return (string)this.DataRecord[m_ObjectTypeOrdinal];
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

        public string ParentName
        {
            get
            {
                 try
                 {
                     // The same wrap applies to ParentName. A row with a missing parent throws
                     // here unless IsParentNameNull is checked first.
                     return (string)this.DataRecord[m_ParentNameOrdinal];
                 }
                 catch (InvalidCastException ex)
                 {
                     throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
                 }
            }
        }

		/// <summary>
		/// The four names must all be columns of the result set from either select. Each lookup is
		/// independent, so the lookup order does not matter.
		/// </summary>
		protected override void SetColumnOrdinals()
		{
				m_ObjectTypeOrdinal = this.DataReader.GetOrdinal("ObjectType");
				m_NameOrdinal = this.DataReader.GetOrdinal("Name");
				m_SummaryOrdinal = this.DataReader.GetOrdinal("Summary");
				m_ParentNameOrdinal = this.DataReader.GetOrdinal("ParentName");
		}

        /// <summary>
        /// Runs a parameterless stored procedure. No key-based select exists in this reader.
        /// </summary>
        public bool SelectAll()
        {
            DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
            this.CommandSelect = factory.CreateCommand(Connection, CommandType.StoredProcedure);
            this.CommandSelect.CommandText = "gp_qryScriptRuleObjectNameHasSpace_SelectAll";

            return this.OpenReader();
        }

		public bool SelectByQuery( Query queryDefinition )
		{
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
			this.CommandSelect = factory.CreateCommand(Connection, CommandType.Text);
			// Supplies the view name only when TableName is empty. The assignment persists on the
			// caller's Query object, and a null TableName would throw at Length.
			if(queryDefinition.TableName.Length == 0) {queryDefinition.TableName = "viewqryScriptRuleObjectNameHasSpace";}			
			// BuildCommand fills the text command from the query definition, after the default
			// table name is in place.
			queryDefinition.BuildCommand( CommandSelect );
			return this.OpenReader();
		}

         /// <summary>
         /// The null checks read the same cached ordinals as the getters and return a flag rather
         /// than throwing.
         /// </summary>
         public bool IsObjectTypeNull( )
         {
             return this.DataRecord.IsDBNull(m_ObjectTypeOrdinal);
         }
         public bool IsNameNull( )
         {
             return this.DataRecord.IsDBNull(m_NameOrdinal);
         }
         public bool IsSummaryNull( )
         {
             return this.DataRecord.IsDBNull(m_SummaryOrdinal);
         }
         public bool IsParentNameNull( )
         {
             return this.DataRecord.IsDBNull(m_ParentNameOrdinal);
         }
        }
}

/*
 * Reads default-object rows (name, owner, creation date, definition text and script) as typed
 * properties over the current record. The constructor binds a connection from the common factory.
 * SelectAll, SelectByQuery or SelectByNameAndOwner then replaces CommandSelect on that connection
 * and calls OpenReader. Column positions are cached by name in SetColumnOrdinals and shared by the
 * getters and the Is...Null checks. Each of the five columns has a null check, and each getter
 * turns a failed cast into StrongTypingException.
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

    public class viewschemaDefaultsDataReaderBase :
        StronglyTypedDataReader
    {
        /// <summary>
        /// Filled by SetColumnOrdinals. Each is 0 until then, which would point every getter at the
        /// first column.
        /// </summary>
        protected int m_NameOrdinal;
        protected int m_OwnerOrdinal;
        protected int m_CreateDateOrdinal;
        protected int m_TextOrdinal;
        protected int m_SQLScriptOrdinal;

        /// <summary>
        /// Only the connection is prepared. No command exists until a Select method runs, and the
        /// last one called decides what OpenReader executes.
        /// </summary>
        public viewschemaDefaultsDataReaderBase() : base()
        {
             DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
             Connection = factory.CreateConnection();
        }

        public string Name
        {
            get
            {
                 // A DBNull name fails the string cast, which is rewrapped with the original as
                 // the inner exception. Test IsNameNull first for rows that may lack it.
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

        public string Owner
        {
            get
            {
                 try
                 {
                     return (string)this.DataRecord[m_OwnerOrdinal];
                 }
                 catch (InvalidCastException ex)
                 {
                     throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
                 }
            }
        }

        public DateTime CreateDate
        {
            get
            {
                 // Unboxing succeeds only for a value boxed as exactly DateTime. DBNull or any
                 // other type becomes StrongTypingException with the DBNull message.
                 try
                 {
                     return (DateTime)this.DataRecord[m_CreateDateOrdinal];
                 }
                 catch (InvalidCastException ex)
                 {
                     throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
                 }
            }
        }

        public string Text
        {
            get
            {
                 // Text and SQLScript are separate columns, each with its own ordinal and its own
                 // null check. Reading one does not touch the other.
                 try
                 {
                     return (string)this.DataRecord[m_TextOrdinal];
                 }
                 catch (InvalidCastException ex)
                 {
                     throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
                 }
            }
        }

        public string SQLScript
        {
            get
            {
                 try
                 {
                     return (string)this.DataRecord[m_SQLScriptOrdinal];
                 }
                 catch (InvalidCastException ex)
                 {
                     throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
                 }
            }
        }

		/// <summary>
		/// Each of the five names must be a column of the opened result. Name is looked up before
		/// Owner here, but each ordinal is stored by name, so the order does not matter.
		/// </summary>
		protected override void SetColumnOrdinals()
		{
				m_NameOrdinal = this.DataReader.GetOrdinal("Name");
				m_OwnerOrdinal = this.DataReader.GetOrdinal("Owner");
				m_CreateDateOrdinal = this.DataReader.GetOrdinal("CreateDate");
				m_TextOrdinal = this.DataReader.GetOrdinal("Text");
				m_SQLScriptOrdinal = this.DataReader.GetOrdinal("SQLScript");
		}

        public bool SelectAll()
        {
            DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
            this.CommandSelect = factory.CreateCommand(Connection, CommandType.StoredProcedure);
            // Runs a parameterless stored procedure. OpenReader's bool result is returned as is.
            this.CommandSelect.CommandText = "gp_viewschemaDefaults_SelectAll";

            return this.OpenReader();
        }

		public bool SelectByQuery( Query queryDefinition )
		{
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
			this.CommandSelect = factory.CreateCommand(Connection, CommandType.Text);
			// The view name is used only when TableName is empty. It is written onto the caller's
			// Query object, and a null TableName would throw at Length.
			if(queryDefinition.TableName.Length == 0) {queryDefinition.TableName = "viewviewschemaDefaults";}			
			// BuildCommand writes the text command from the query, so the default table name must
			// be set before it.
			queryDefinition.BuildCommand( CommandSelect );
			return this.OpenReader();
		}

        
///<summary>
/// Selects the viewschemaDefaults table by the primary key
///</summary>
        public bool SelectByNameAndOwner( string Name, string Owner )
        {
            DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();

            this.CommandSelect = factory.CreateCommand(Connection, CommandType.StoredProcedure);
            this.CommandSelect.CommandText = "gp_viewschemaDefaults_SelectByNameAndOwner";
            // Name is added before Owner, the reverse of SelectByOwnerAndName in the view reader,
            // each as VarWChar of size 255. OLE DB binds procedure parameters by position, so this
            // order must match this procedure's parameter list.
            this.CommandSelect.Parameters.Add( factory.CreateCommandParameter("@Name", OleDbType.VarWChar, 255,Name) );
            this.CommandSelect.Parameters.Add( factory.CreateCommandParameter("@Owner", OleDbType.VarWChar, 255,Owner) );

            return this.OpenReader();
        }

         /// <summary>
         /// The null checks read the same cached ordinals as the getters but return a flag instead
         /// of throwing.
         /// </summary>
         public bool IsNameNull( )
         {
             return this.DataRecord.IsDBNull(m_NameOrdinal);
         }
         public bool IsOwnerNull( )
         {
             return this.DataRecord.IsDBNull(m_OwnerOrdinal);
         }
         public bool IsCreateDateNull( )
         {
             return this.DataRecord.IsDBNull(m_CreateDateOrdinal);
         }
         public bool IsTextNull( )
         {
             return this.DataRecord.IsDBNull(m_TextOrdinal);
         }
         public bool IsSQLScriptNull( )
         {
             return this.DataRecord.IsDBNull(m_SQLScriptOrdinal);
         }
        }
}

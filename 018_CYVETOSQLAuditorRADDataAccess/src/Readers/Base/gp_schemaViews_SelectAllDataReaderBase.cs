/*
 * Reads view records (owner, name, creation date, script text, a verified flag and a problem note)
 * as typed properties over the current record of the base reader. The constructor binds a
 * connection from the common factory. Each Select method then replaces CommandSelect with a
 * stored-procedure or text command on that connection and calls OpenReader. Column positions are
 * looked up by name in SetColumnOrdinals and cached in the ordinal fields, which every getter and
 * Is...Null check indexes with. Callers test a nullable column with its Is...Null method before
 * reading it, because the getters throw on DBNull.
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

    public class gp_schemaViews_SelectAllDataReaderBase :
        StronglyTypedDataReader
    {
        /// <summary>
        /// Column positions filled by SetColumnOrdinals. Each field is 0 until that runs, so a
        /// getter used earlier would index the first column of the record.
        /// </summary>
        protected int m_OwnerOrdinal;
        protected int m_NameOrdinal;
        protected int m_CreateDateOrdinal;
        protected int m_SQLScriptOrdinal;
        protected int m_VerifiedOrdinal;
        protected int m_ViewProblemOrdinal;

        /// <summary>
        /// Only the connection is set here. No command exists until one of the Select methods
        /// assigns CommandSelect.
        /// </summary>
        public gp_schemaViews_SelectAllDataReaderBase() : base()
        {
             DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
             Connection = factory.CreateConnection();
        }

        public string Owner
        {
            get
            {
                 // Casting DBNull.Value to string throws InvalidCastException. The catch rewraps
                 // it as StrongTypingException and keeps the original as the inner exception, so
                 // call IsOwnerNull first for rows where the owner may be missing.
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

        public DateTime CreateDate
        {
            get
            {
                 // The unboxing cast succeeds only for a value boxed as exactly DateTime. DBNull,
                 // or any other stored type, lands in the catch and is reported with the DBNull
                 // message.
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

        public bool Verified
        {
            get
            {
                // This getter has no catch and the column has no Is...Null check, so a DBNull
                // value here surfaces as a plain InvalidCastException rather than
                // StrongTypingException.
                return (bool)this.DataRecord[m_VerifiedOrdinal];
            }
        }

        public string ViewProblem
        {
            get
            {
                 try
                 {
                     return (string)this.DataRecord[m_ViewProblemOrdinal];
                 }
                 catch (InvalidCastException ex)
                 {
                     throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
                 }
            }
        }

		/// <summary>
		/// Looks each column up by name in the current result set, so every one of the six names
		/// must appear in it, Verified included. Lookup order does not matter because each result
		/// is stored by name.
		/// </summary>
		protected override void SetColumnOrdinals()
		{
				m_OwnerOrdinal = this.DataReader.GetOrdinal("Owner");
				m_NameOrdinal = this.DataReader.GetOrdinal("Name");
				m_CreateDateOrdinal = this.DataReader.GetOrdinal("CreateDate");
				m_SQLScriptOrdinal = this.DataReader.GetOrdinal("SQLScript");
				m_VerifiedOrdinal = this.DataReader.GetOrdinal("Verified");
				m_ViewProblemOrdinal = this.DataReader.GetOrdinal("ViewProblem");
		}

        /// <summary>
        /// Uses a stored procedure with no parameters. The bool result is passed straight through
        /// from OpenReader.
        /// </summary>
        public bool SelectAll()
        {
            DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
            this.CommandSelect = factory.CreateCommand(Connection, CommandType.StoredProcedure);
            this.CommandSelect.CommandText = "gp_gp_schemaViews_SelectAll_SelectAll";

            return this.OpenReader();
        }

		public bool SelectByQuery( Query queryDefinition )
		{
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
			this.CommandSelect = factory.CreateCommand(Connection, CommandType.Text);
			// An empty TableName falls back to the view name. The assignment is made on the
			// caller's Query object, so the default stays on it after this call, and a null
			// TableName would throw at Length.
			if(queryDefinition.TableName.Length == 0) {queryDefinition.TableName = "viewgp_schemaViews_SelectAll";}			
			// BuildCommand fills the text command from the query definition, so it has to run
			// after the table-name default is applied.
			queryDefinition.BuildCommand( CommandSelect );
			return this.OpenReader();
		}

        
///<summary>
/// Selects the gp_schemaViews_SelectAll table by the primary key
///</summary>
        public bool SelectByOwnerAndName( string Owner, string Name )
        {
            DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();

            this.CommandSelect = factory.CreateCommand(Connection, CommandType.StoredProcedure);
            this.CommandSelect.CommandText = "gp_gp_schemaViews_SelectAll_SelectByOwnerAndName";
            // Owner is added before Name, each as VarWChar of size 255. OLE DB binds
            // stored-procedure parameters by position, so this order must match the procedure's.
            this.CommandSelect.Parameters.Add( factory.CreateCommandParameter("@Owner", OleDbType.VarWChar, 255,Owner) );
            this.CommandSelect.Parameters.Add( factory.CreateCommandParameter("@Name", OleDbType.VarWChar, 255,Name) );

            return this.OpenReader();
        }

         /// <summary>
         /// The null checks index with the same cached ordinals as the getters, but they return
         /// false or true instead of throwing on DBNull.
         /// </summary>
         public bool IsOwnerNull( )
         {
             return this.DataRecord.IsDBNull(m_OwnerOrdinal);
         }
         public bool IsNameNull( )
         {
             return this.DataRecord.IsDBNull(m_NameOrdinal);
         }
         public bool IsCreateDateNull( )
         {
             return this.DataRecord.IsDBNull(m_CreateDateOrdinal);
         }
         public bool IsSQLScriptNull( )
         {
             return this.DataRecord.IsDBNull(m_SQLScriptOrdinal);
         }
         public bool IsViewProblemNull( )
         {
             return this.DataRecord.IsDBNull(m_ViewProblemOrdinal);
         }
        }
}

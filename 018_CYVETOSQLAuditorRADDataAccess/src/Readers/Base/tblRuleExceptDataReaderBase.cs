/*
 * Reads rows with a text ExceptID, a text RuleID and an integer ObjectID. They can come from a
 * parameterless procedure, from a query against a default view, or by ExceptID through a stored
 * procedure. The constructor binds a connection from the common factory. A Select method then sets
 * CommandSelect on it and calls OpenReader. The getters and the null checks index the current
 * record with ordinals cached by name in SetColumnOrdinals.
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

    public class tblRuleExceptDataReaderBase :
        StronglyTypedDataReader
    {
        /// <summary>
        /// Cached by name in SetColumnOrdinals. Each is 0 beforehand, so any getter would read the
        /// first column.
        /// </summary>
        protected int m_ExceptIDOrdinal;
        protected int m_RuleIDOrdinal;
        protected int m_ObjectIDOrdinal;

        public tblRuleExceptDataReaderBase() : base()
        {
             DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
             Connection = factory.CreateConnection();
        }

        public string ExceptID
        {
            get
            {
                 // ExceptID is read as text. A DBNull, or a column whose value is not a string,
                 // fails the cast and becomes StrongTypingException.
                 try
                 {
                     return (string)this.DataRecord[m_ExceptIDOrdinal];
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

        public int ObjectID
        {
            get
            {
                 // The unboxing needs a value boxed as exactly Int32. Anything else, DBNull
                 // included, is rewrapped as StrongTypingException, so check IsObjectIDNull first.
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

		/// <summary>
		/// All three names must be present in the opened result, whichever select produced it.
		/// </summary>
		protected override void SetColumnOrdinals()
		{
				m_ExceptIDOrdinal = this.DataReader.GetOrdinal("ExceptID");
				m_RuleIDOrdinal = this.DataReader.GetOrdinal("RuleID");
				m_ObjectIDOrdinal = this.DataReader.GetOrdinal("ObjectID");
		}

        public bool SelectAll()
        {
            DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
            this.CommandSelect = factory.CreateCommand(Connection, CommandType.StoredProcedure);
            // Uses a parameterless stored procedure. The bool result is passed through from
            // OpenReader.
            this.CommandSelect.CommandText = "gp_tblRuleExcept_SelectAll";

            return this.OpenReader();
        }

		public bool SelectByQuery( Query queryDefinition )
		{
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
			this.CommandSelect = factory.CreateCommand(Connection, CommandType.Text);
			// An empty TableName defaults to the view name on the caller's Query object. A null
			// TableName would throw at Length.
			if(queryDefinition.TableName.Length == 0) {queryDefinition.TableName = "viewtblRuleExcept";}			
			queryDefinition.BuildCommand( CommandSelect );
			return this.OpenReader();
		}

        
///<summary>
/// Selects the tblRuleExcept table by the primary key
///</summary>
        public bool SelectByExceptID( string ExceptID )
        {
            DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();

            this.CommandSelect = factory.CreateCommand(Connection, CommandType.StoredProcedure);
            this.CommandSelect.CommandText = "gp_tblRuleExcept_SelectByExceptID";
            // The key is sent as VarWChar with size 50, narrower than the 255 used for the name
            // keys of the view and default readers.
            this.CommandSelect.Parameters.Add( factory.CreateCommandParameter("@ExceptID", OleDbType.VarWChar, 50,ExceptID) );

            return this.OpenReader();
        }

         /// <summary>
         /// The null checks use the cached ordinals and return a flag where the getters would
         /// throw.
         /// </summary>
         public bool IsExceptIDNull( )
         {
             return this.DataRecord.IsDBNull(m_ExceptIDOrdinal);
         }
         public bool IsRuleIDNull( )
         {
             return this.DataRecord.IsDBNull(m_RuleIDOrdinal);
         }
         public bool IsObjectIDNull( )
         {
             return this.DataRecord.IsDBNull(m_ObjectIDOrdinal);
         }
        }
}

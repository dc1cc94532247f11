/*
 * Reads rows of two integer columns, id and schema_ver, either all rows, by a query against a
 * default view, or by both values together through a stored procedure. The constructor binds a
 * connection from the common factory. Each Select method replaces CommandSelect on that connection
 * and calls OpenReader. Both getters and both null checks index the current record with ordinals
 * cached by name in SetColumnOrdinals.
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

    public class schemaVersionTempDataReaderBase :
        StronglyTypedDataReader
    {
        /// <summary>
        /// Filled by SetColumnOrdinals. Each is 0 before that, so both getters would read the first
        /// column.
        /// </summary>
        protected int m_idOrdinal;
        protected int m_schema_verOrdinal;

        public schemaVersionTempDataReaderBase() : base()
        {
             DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
             Connection = factory.CreateConnection();
        }

        public int id
        {
            get
            {
                 // Unboxing succeeds only for a value boxed as exactly Int32. DBNull, or an
                 // integer stored as another width, becomes StrongTypingException, so check
                 // IsidNull first.
                 try
                 {
                     return (int)this.DataRecord[m_idOrdinal];
                 }
                 catch (InvalidCastException ex)
                 {
                     throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
                 }
            }
        }

        public int schema_ver
        {
            get
            {
                 try
                 {
                     return (int)this.DataRecord[m_schema_verOrdinal];
                 }
                 catch (InvalidCastException ex)
                 {
                     throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
                 }
            }
        }

		protected override void SetColumnOrdinals()
		{
				// Both names, including the lower-case id and schema_ver, must match columns in
				// the opened result.
				m_idOrdinal = this.DataReader.GetOrdinal("id");
				m_schema_verOrdinal = this.DataReader.GetOrdinal("schema_ver");
		}

        public bool SelectAll()
        {
            DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
            this.CommandSelect = factory.CreateCommand(Connection, CommandType.StoredProcedure);
            // Runs a parameterless stored procedure. Its bool result comes straight from
            // OpenReader.
            this.CommandSelect.CommandText = "gp_schemaVersionTemp_SelectAll";

            return this.OpenReader();
        }

		public bool SelectByQuery( Query queryDefinition )
		{
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
			this.CommandSelect = factory.CreateCommand(Connection, CommandType.Text);
			// The view name is applied only when TableName is empty. It is written onto the
			// caller's Query object and stays there.
			if(queryDefinition.TableName.Length == 0) {queryDefinition.TableName = "viewschemaVersionTemp";}			
			queryDefinition.BuildCommand( CommandSelect );
			return this.OpenReader();
		}

        
///<summary>
/// Selects the schemaVersionTemp table by the primary key
///</summary>
        public bool SelectByidAndschema_ver( int id, int schema_ver )
        {
            DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();

            this.CommandSelect = factory.CreateCommand(Connection, CommandType.StoredProcedure);
            this.CommandSelect.CommandText = "gp_schemaVersionTemp_SelectByidAndschema_ver";
            // id goes in before schema_ver, both as OleDbType.Integer without a size. OLE DB binds
            // procedure parameters by position, so the procedure must expect them in this order.
            this.CommandSelect.Parameters.Add( factory.CreateCommandParameter("@id", OleDbType.Integer, id) );
            this.CommandSelect.Parameters.Add( factory.CreateCommandParameter("@schema_ver", OleDbType.Integer, schema_ver) );

            return this.OpenReader();
        }

         /// <summary>
         /// The null checks share the getters' ordinals and return a flag instead of throwing.
         /// </summary>
         public bool IsidNull( )
         {
             return this.DataRecord.IsDBNull(m_idOrdinal);
         }
         public bool Isschema_verNull( )
         {
             return this.DataRecord.IsDBNull(m_schema_verOrdinal);
         }
        }
}

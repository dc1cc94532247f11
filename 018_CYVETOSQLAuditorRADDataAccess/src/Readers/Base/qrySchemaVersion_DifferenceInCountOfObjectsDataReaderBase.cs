/*
 * Reads a single integer column, DifferenceInCountOfObjects, from a parameterless stored procedure
 * or from a query built against a default view. The constructor binds a connection, a Select
 * method sets CommandSelect and calls OpenReader, and the getter reads the current record at the
 * ordinal that SetColumnOrdinals cached by name.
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

    public class qrySchemaVersion_DifferenceInCountOfObjectsDataReaderBase :
        StronglyTypedDataReader
    {
        /// <summary>
        /// Set by name in SetColumnOrdinals. It is 0 before that, which would read the first
        /// column.
        /// </summary>
        protected int m_DifferenceInCountOfObjectsOrdinal;

        public qrySchemaVersion_DifferenceInCountOfObjectsDataReaderBase() : base()
        {
             DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
             Connection = factory.CreateConnection();
        }

        public int DifferenceInCountOfObjects
        {
            get
            {
                 // A DBNull, or a count stored as any type other than Int32, fails the unboxing
                 // and becomes StrongTypingException. Use IsDifferenceInCountOfObjectsNull first
                 // when the value can be missing.
                 try
                 {
                     return (int)this.DataRecord[m_DifferenceInCountOfObjectsOrdinal];
                 }
                 catch (InvalidCastException ex)
                 {
                     throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
                 }
            }
        }

		protected override void SetColumnOrdinals()
		{
				m_DifferenceInCountOfObjectsOrdinal = this.DataReader.GetOrdinal("DifferenceInCountOfObjects");
		}

        /// <summary>
        /// This reader has no key-based select. Rows come only from this procedure or from
        /// SelectByQuery.
        /// </summary>
        public bool SelectAll()
        {
            DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
            this.CommandSelect = factory.CreateCommand(Connection, CommandType.StoredProcedure);
            this.CommandSelect.CommandText = "gp_qrySchemaVersion_DifferenceInCountOfObjects_SelectAll";

            return this.OpenReader();
        }

		public bool SelectByQuery( Query queryDefinition )
		{
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
			this.CommandSelect = factory.CreateCommand(Connection, CommandType.Text);
			// An empty TableName is replaced by the view name on the caller's own Query object,
			// before BuildCommand writes the command text.
			if(queryDefinition.TableName.Length == 0) {queryDefinition.TableName = "viewqrySchemaVersion_DifferenceInCountOfObjects";}			
			queryDefinition.BuildCommand( CommandSelect );
			return this.OpenReader();
		}

         /// <summary>
         /// Uses the same cached ordinal as the getter, but returns a flag instead of throwing.
         /// </summary>
         public bool IsDifferenceInCountOfObjectsNull( )
         {
             return this.DataRecord.IsDBNull(m_DifferenceInCountOfObjectsOrdinal);
         }
        }
}

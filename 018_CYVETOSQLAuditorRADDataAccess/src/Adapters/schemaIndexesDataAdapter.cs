using System.Data.OleDb;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
   /// <summary>
   /// Data Adapter class for StoredProcedure and XSD based DataAccessLayer
   /// </summary>
   public class schemaIndexesDataAdapter : schemaIndexesDataAdapterBase
   {
      /// <summary>
      /// Instance of schemaIndexesDataAdapter can be used for all database calls that do not run within transactions
      /// </summary>
      private static schemaIndexesDataAdapter m_Instance;

      /// <summary>
      /// Use this constructor to run all commands in a given transaction.
      /// </summary>
      /// <param name="dbconnection">DatabaseConnection that holds both Connection and 
      /// Transaction Information</param>
      public schemaIndexesDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
      {
      }

      /// <summary>
      /// Constructor for schemaIndexesDataAdapter
      /// </summary>
      public schemaIndexesDataAdapter()
      {
      }

      /// <summary>
      /// Constructor loads Instance object
      /// </summary>
      static schemaIndexesDataAdapter()
      {
         // A static constructor runs once per AppDomain, so every caller of Instance shares this
         // one adapter.
         m_Instance = new schemaIndexesDataAdapter();
      }

      /// <summary>
      /// Singleton instance of schemaIndexesDataAdapter
      /// </summary>
      public static schemaIndexesDataAdapter Instance
      {
         get
         {
            // The shared instance has no DatabaseConnection; code that needs a transaction should
            // create its own adapter with the connection constructor instead.
            return m_Instance;
         }
      }
   }
}

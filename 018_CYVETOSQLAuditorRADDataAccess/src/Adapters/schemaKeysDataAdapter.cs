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
   public class schemaKeysDataAdapter : schemaKeysDataAdapterBase
   {
      /// <summary>
      /// Instance of schemaKeysDataAdapter can be used for all database calls that do not run within transactions
      /// </summary>
      private static schemaKeysDataAdapter m_Instance;

      /// <summary>
      /// Use this constructor to run all commands in a given transaction.
      /// </summary>
      /// <param name="dbconnection">DatabaseConnection that holds both Connection and 
      /// Transaction Information</param>
      public schemaKeysDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
      {
      }

      /// <summary>
      /// Constructor for schemaKeysDataAdapter
      /// </summary>
      public schemaKeysDataAdapter()
      {
      }

      /// <summary>
      /// Constructor loads Instance object
      /// </summary>
      static schemaKeysDataAdapter()
      {
         // A static constructor runs once per AppDomain, so every caller of Instance shares this
         // one adapter.
         m_Instance = new schemaKeysDataAdapter();
      }

      /// <summary>
      /// Singleton instance of schemaKeysDataAdapter
      /// </summary>
      public static schemaKeysDataAdapter Instance
      {
         get
         {
            // The shared instance has no DatabaseConnection; code that needs a transaction creates
            // its own adapter with the connection constructor.
            return m_Instance;
         }
      }
   }
}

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
   public class schemaViewsDataAdapter : schemaViewsDataAdapterBase
   {
      /// <summary>
      /// Instance of schemaViewsDataAdapter can be used for all database calls that do not run within transactions
      /// </summary>
      private static schemaViewsDataAdapter m_Instance;

      /// <summary>
      /// Use this constructor to run all commands in a given transaction.
      /// </summary>
      /// <param name="dbconnection">DatabaseConnection that holds both Connection and 
      /// Transaction Information</param>
      public schemaViewsDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
      {
      }

      /// <summary>
      /// Constructor for schemaViewsDataAdapter
      /// </summary>
      public schemaViewsDataAdapter()
      {
      }

      /// <summary>
      /// Constructor loads Instance object
      /// </summary>
      static schemaViewsDataAdapter()
      {
         // A static constructor runs once per AppDomain, so every caller of Instance shares this
         // one adapter.
         m_Instance = new schemaViewsDataAdapter();
      }

      /// <summary>
      /// Singleton instance of schemaViewsDataAdapter
      /// </summary>
      public static schemaViewsDataAdapter Instance
      {
         get
         {
            // The shared instance is built without a DatabaseConnection; code that needs a
            // transaction creates its own adapter with the connection constructor.
            return m_Instance;
         }
      }
   }
}

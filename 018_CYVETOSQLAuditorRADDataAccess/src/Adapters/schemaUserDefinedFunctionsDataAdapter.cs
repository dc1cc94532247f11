using System.Data.OleDb;

using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.DataAccess;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;


namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{   
	/// <summary>
    /// Concrete implementation of DataAccessAdapter base class for <b>schemaUserDefinedFunctions</b> that
    /// provides source data access methods. 
    /// </summary>	
    public class schemaUserDefinedFunctionsDataAdapter : CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base.schemaUserDefinedFunctionsDataAdapterBase
	{
	    /// <summary>
	    /// Single shared adapter created eagerly. Instances made with a connection stay separate
	    /// from it.
	    /// </summary>
	    private static schemaUserDefinedFunctionsDataAdapter m_Instance;
	    
	    /// <summary>
	    /// Initializes a new instance of the <see cref="schemaUserDefinedFunctionsDataAdapter"/> class.
	    /// </summary>
        public schemaUserDefinedFunctionsDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
		{	
		}
		
		/// <summary>
	    /// Default constructor.
	    /// </summary>       	
		public schemaUserDefinedFunctionsDataAdapter()
		{
		}
		
		
        static schemaUserDefinedFunctionsDataAdapter()
        {
            // The static constructor guarantees Instance is set before any access.
            m_Instance = new schemaUserDefinedFunctionsDataAdapter();
        }

        //Instance accessor
        /// <summary>
        /// Singleton accessor to the adapter class.
        /// </summary>
        public static schemaUserDefinedFunctionsDataAdapter Instance
        {
            get
            {
                return m_Instance;
            }
        }

    }
}

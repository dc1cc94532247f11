using System.Data.OleDb;

using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.DataAccess;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;


namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{   
	/// <summary>
    /// Concrete implementation of DataAccessAdapter base class for <b>tblRuleExcept</b> that
    /// provides source data access methods. 
    /// </summary>	
    public class tblRuleExceptDataAdapter : CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base.tblRuleExceptDataAdapterBase
	{
	    /// <summary>
	    /// Shared instance built once by the static constructor. The public constructors still
	    /// allow separate instances with their own connection.
	    /// </summary>
	    private static tblRuleExceptDataAdapter m_Instance;
	    
	    /// <summary>
	    /// Initializes a new instance of the <see cref="tblRuleExceptDataAdapter"/> class.
	    /// </summary>
        public tblRuleExceptDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
		{	
		}
		
		/// <summary>
	    /// Default constructor.
	    /// </summary>       	
		public tblRuleExceptDataAdapter()
		{
		}
		
		
        static tblRuleExceptDataAdapter()
        {
            // The static constructor runs once before first use, so Instance is never null.
            m_Instance = new tblRuleExceptDataAdapter();
        }

        //Instance accessor
        /// <summary>
        /// Singleton accessor to the adapter class.
        /// </summary>
        public static tblRuleExceptDataAdapter Instance
        {
            get
            {
                return m_Instance;
            }
        }

    }
}

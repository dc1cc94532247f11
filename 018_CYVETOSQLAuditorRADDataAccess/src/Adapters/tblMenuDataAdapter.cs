using System.Data.OleDb;

using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.DataAccess;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;


namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{   
	/// <summary>
    /// Concrete implementation of DataAccessAdapter base class for <b>tblMenu</b> that
    /// provides source data access methods. 
    /// </summary>	
    public class tblMenuDataAdapter : CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base.tblMenuDataAdapterBase
	{
	    /// <summary>
	    /// Shared instance created by the static constructor. Callers needing their own connection
	    /// use the other constructor.
	    /// </summary>
	    private static tblMenuDataAdapter m_Instance;
	    
	    /// <summary>
	    /// Initializes a new instance of the <see cref="tblMenuDataAdapter"/> class.
	    /// </summary>
        public tblMenuDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
		{	
		}
		
		/// <summary>
	    /// Default constructor.
	    /// </summary>       	
		public tblMenuDataAdapter()
		{
		}
		
		
        static tblMenuDataAdapter()
        {
            // Runs once before the first access, so Instance is always set.
            m_Instance = new tblMenuDataAdapter();
        }

        //Instance accessor
        /// <summary>
        /// Singleton accessor to the adapter class.
        /// </summary>
        public static tblMenuDataAdapter Instance
        {
            get
            {
                return m_Instance;
            }
        }

    }
}

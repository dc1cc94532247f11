/*
 * Wraps the base adapter and keeps one process-wide instance for callers who need no particular
 * connection; the other constructor gives separate adapters their own DatabaseConnection.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
    public class viewschemaUserDefinedFunctionsDataAdapter : CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base.viewschemaUserDefinedFunctionsDataAdapterBase
    {
        private static viewschemaUserDefinedFunctionsDataAdapter m_Instance;

		public viewschemaUserDefinedFunctionsDataAdapter(global::RAD.AppFramework.Data.DatabaseConnection dbconnection) : base(dbconnection)
		{}

		public viewschemaUserDefinedFunctionsDataAdapter() : base()
        {
        }

        /// <summary>
        /// The runtime runs this once, before Instance is first read, so every read of Instance
        /// returns this same object.
        /// </summary>
        static viewschemaUserDefinedFunctionsDataAdapter() 
		{
			m_Instance = new viewschemaUserDefinedFunctionsDataAdapter();
		}

		public static viewschemaUserDefinedFunctionsDataAdapter Instance 
		{
			get
			{
				return m_Instance;
			}
		}
    }
}

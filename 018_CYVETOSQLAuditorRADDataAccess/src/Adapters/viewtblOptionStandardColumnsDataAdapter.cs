/*
 * Pairs the base adapter with a shared instance that the static constructor creates once. Code can
 * read Instance for that shared adapter or build one bound to a chosen DatabaseConnection.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
    public class viewtblOptionStandardColumnsDataAdapter : CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base.viewtblOptionStandardColumnsDataAdapterBase
    {
        private static viewtblOptionStandardColumnsDataAdapter m_Instance;

		/// <summary>
		/// Leaves all use of the connection to the base class.
		/// </summary>
		public viewtblOptionStandardColumnsDataAdapter(global::RAD.AppFramework.Data.DatabaseConnection dbconnection) : base(dbconnection)
		{}

		public viewtblOptionStandardColumnsDataAdapter() : base()
        {
        }

        static viewtblOptionStandardColumnsDataAdapter() 
		{
			// Uses the default constructor, so the shared instance has no connection given to it
			// here.
			m_Instance = new viewtblOptionStandardColumnsDataAdapter();
		}

		/// <summary>
		/// Returns the object made in the static constructor, so every read gets the same adapter.
		/// </summary>
		public static viewtblOptionStandardColumnsDataAdapter Instance 
		{
			get
			{
				return m_Instance;
			}
		}
    }
}

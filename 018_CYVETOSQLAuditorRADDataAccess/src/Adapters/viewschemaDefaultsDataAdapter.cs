/*
 * Exposes one shared adapter through Instance, built once with the parameterless constructor;
 * callers can still create separate adapters for a given DatabaseConnection.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
    public class viewschemaDefaultsDataAdapter : CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base.viewschemaDefaultsDataAdapterBase
    {
        private static viewschemaDefaultsDataAdapter m_Instance;

		/// <summary>
		/// Passes the connection straight to the base constructor, since this class adds no state
		/// of its own.
		/// </summary>
		public viewschemaDefaultsDataAdapter(global::RAD.AppFramework.Data.DatabaseConnection dbconnection) : base(dbconnection)
		{}

		public viewschemaDefaultsDataAdapter() : base()
        {
        }

        static viewschemaDefaultsDataAdapter() 
		{
			m_Instance = new viewschemaDefaultsDataAdapter();
		}

		public static viewschemaDefaultsDataAdapter Instance 
		{
			get
			{
				return m_Instance;
			}
		}
    }
}

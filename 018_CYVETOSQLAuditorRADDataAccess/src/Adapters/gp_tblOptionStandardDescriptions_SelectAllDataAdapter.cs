/*
 * Adds a single shared instance to the gp_tblOptionStandardDescriptions_SelectAll adapter. Callers
 * can also construct their own instances, either with a given connection or without one.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	public class gp_tblOptionStandardDescriptions_SelectAllDataAdapter : CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base.gp_tblOptionStandardDescriptions_SelectAllDataAdapterBase
	{
		private	static	gp_tblOptionStandardDescriptions_SelectAllDataAdapter	m_Instance;

		public	gp_tblOptionStandardDescriptions_SelectAllDataAdapter(global::RAD.AppFramework.Data.DatabaseConnection dbconnection) : base(dbconnection)
		{
		}
	
		public	gp_tblOptionStandardDescriptions_SelectAllDataAdapter() : base()
		{
		}

		/// <summary>
		/// The runtime runs this only once, before first use. The shared instance comes from the
		/// parameterless constructor, so it never calls UseConnectionAndTransaction.
		/// </summary>
		static gp_tblOptionStandardDescriptions_SelectAllDataAdapter()
		{
			m_Instance = new gp_tblOptionStandardDescriptions_SelectAllDataAdapter();
		}
		
		/// <summary>
		/// Every caller receives the same object, along with its cached commands.
		/// </summary>
		public static gp_tblOptionStandardDescriptions_SelectAllDataAdapter Instance
		{
			get
			{
				return m_Instance;
			}
		}
	}
}

/*
 * Provides one shared viewschemaUserDataTypes adapter through Instance, built by the static
 * constructor with the parameterless constructor; the other constructor passes a
 * DatabaseConnection to the base.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	using global::RAD.AppFramework.Data;
	using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;
		
	
	
	public class viewschemaUserDataTypesDataAdapter : viewschemaUserDataTypesDataAdapterBase
	{
	
		private static viewschemaUserDataTypesDataAdapter m_Instance;

		
		public viewschemaUserDataTypesDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
		{
		}
		
		public viewschemaUserDataTypesDataAdapter() : base()
		{
		}
	
		static viewschemaUserDataTypesDataAdapter()
		{
			m_Instance = new viewschemaUserDataTypesDataAdapter();
		}
	
		public static viewschemaUserDataTypesDataAdapter Instance
		{
			get {return m_Instance;}
		}
	}
}

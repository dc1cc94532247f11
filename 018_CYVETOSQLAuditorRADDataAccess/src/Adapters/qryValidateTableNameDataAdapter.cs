/*
 * Provides one shared qryValidateTableName adapter through Instance, created with no connection.
 * Callers that need a given DatabaseConnection construct their own instance.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	using global::RAD.AppFramework.Data;
	using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;
		
	
	
	public class qryValidateTableNameDataAdapter : qryValidateTableNameDataAdapterBase
	{
	
		/// <summary>
		/// Set once by the static constructor; all callers of Instance share this object and its
		/// cached commands.
		/// </summary>
		private static qryValidateTableNameDataAdapter m_Instance;

		
		public qryValidateTableNameDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
		{
		}
		
		public qryValidateTableNameDataAdapter() : base()
		{
		}
	
		static qryValidateTableNameDataAdapter()
		{
			m_Instance = new qryValidateTableNameDataAdapter();
		}
	
		public static qryValidateTableNameDataAdapter Instance
		{
			get {return m_Instance;}
		}
	}
}

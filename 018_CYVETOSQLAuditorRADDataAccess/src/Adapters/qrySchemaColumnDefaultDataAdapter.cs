/*
 * Gives the qrySchemaColumnDefault adapter one shared instance, and both constructors stay public
 * for callers that need their own.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	public class qrySchemaColumnDefaultDataAdapter : CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base.qrySchemaColumnDefaultDataAdapterBase
	{
		private	static	qrySchemaColumnDefaultDataAdapter	m_Instance;

		public	qrySchemaColumnDefaultDataAdapter(global::RAD.AppFramework.Data.DatabaseConnection dbconnection) : base(dbconnection)
		{
		}
	
		public	qrySchemaColumnDefaultDataAdapter() : base()
		{
		}

		/// <summary>
		/// Runs once, before first use, and creates the shared instance without passing a
		/// connection.
		/// </summary>
		static qrySchemaColumnDefaultDataAdapter()
		{
			m_Instance = new qrySchemaColumnDefaultDataAdapter();
		}
		
		/// <summary>
		/// Every call returns the same object, so callers share its commands.
		/// </summary>
		public static qrySchemaColumnDefaultDataAdapter Instance
		{
			get
			{
				return m_Instance;
			}
		}
	}
}

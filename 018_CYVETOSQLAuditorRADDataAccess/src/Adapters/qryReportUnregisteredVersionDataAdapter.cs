/*
 * Gives shared access to one qryReportUnregisteredVersionDataAdapter through Instance, while the
 * public constructors still let callers create more instances, including one bound to a given
 * connection.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	public class qryReportUnregisteredVersionDataAdapter : Base.qryReportUnregisteredVersionDataAdapterBase
	{
		public qryReportUnregisteredVersionDataAdapter(global::RAD.AppFramework.Data.DatabaseConnection dbconnection) : base(dbconnection)
		{
		}

		private static qryReportUnregisteredVersionDataAdapter m_Instance;

		public static qryReportUnregisteredVersionDataAdapter Instance
		{
			get
			{
				return m_Instance;
			}
		}

		public qryReportUnregisteredVersionDataAdapter()
		{
		}

		/// <summary>
		/// Runs before Instance is first read, creating the object without a connection argument.
		/// </summary>
		static qryReportUnregisteredVersionDataAdapter()
		{
			m_Instance = new qryReportUnregisteredVersionDataAdapter();
		}
	}
}

/*
 * Gives shared access to one qryValidateIndexNameDataAdapter through Instance. The public
 * constructors still allow separate instances, such as one bound to a given connection.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	public class qryValidateIndexNameDataAdapter : Base.qryValidateIndexNameDataAdapterBase
	{
		public qryValidateIndexNameDataAdapter(global::RAD.AppFramework.Data.DatabaseConnection dbconnection) : base(dbconnection)
		{
		}

		private static qryValidateIndexNameDataAdapter m_Instance;

		public static qryValidateIndexNameDataAdapter Instance
		{
			get
			{
				return m_Instance;
			}
		}

		public qryValidateIndexNameDataAdapter()
		{
		}

		/// <summary>
		/// Runs before Instance is first read and creates it without a connection.
		/// </summary>
		static qryValidateIndexNameDataAdapter()
		{
			m_Instance = new qryValidateIndexNameDataAdapter();
		}
	}
}

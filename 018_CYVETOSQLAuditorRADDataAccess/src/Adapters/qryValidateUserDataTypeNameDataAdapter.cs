/*
 * Concrete adapter for the qryValidateUserDataTypeName view. The static constructor builds one
 * shared default instance, returned by Instance. The public constructors let callers create
 * separate adapters, optionally bound to their own connection and transaction.
 */
using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	/// <summary>
	/// Data Access Adapter to access the qryValidateUserDataTypeName database view.
	/// </summary>
	public class qryValidateUserDataTypeNameDataAdapter : qryValidateUserDataTypeNameDataAdapterBase
	{
		private static qryValidateUserDataTypeNameDataAdapter m_Instance;

		public qryValidateUserDataTypeNameDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
		{
		}


		public qryValidateUserDataTypeNameDataAdapter() : base()
		{
		}

		static qryValidateUserDataTypeNameDataAdapter()
		{
			m_Instance = new qryValidateUserDataTypeNameDataAdapter();
		}

		public static qryValidateUserDataTypeNameDataAdapter Instance
		{
			get { return m_Instance; }
		}
	}

}

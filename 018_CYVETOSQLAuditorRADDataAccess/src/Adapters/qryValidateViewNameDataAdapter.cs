/*
 * Gives qryValidateViewNameDataAdapter a shared Instance, created once by the static constructor
 * with the parameterless constructor, so no connection is passed in. The public constructors still
 * allow separate instances, including one bound to a given DatabaseConnection.
 */
using RAD.AppFramework.Data;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	using System.Data.OleDb;
	using System.Data.SqlClient;
	using System.Data.Common;
	
	using CYVETO.SQLAuditor.RAD.Common;
	using DataAccess.Adapters.Base;


	public class qryValidateViewNameDataAdapter: CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base.qryValidateViewNameDataAdapterBase
	{
		private static qryValidateViewNameDataAdapter m_Instance;

		public qryValidateViewNameDataAdapter(DatabaseConnection dbconnection): base(dbconnection)
		{
		}

		public qryValidateViewNameDataAdapter():base()
		{
		}

		
		

		static qryValidateViewNameDataAdapter()
		{
			m_Instance = new qryValidateViewNameDataAdapter();
		}
		
		public static qryValidateViewNameDataAdapter Instance
		{
			get
			{
				return m_Instance;
			}
		}
	}
}

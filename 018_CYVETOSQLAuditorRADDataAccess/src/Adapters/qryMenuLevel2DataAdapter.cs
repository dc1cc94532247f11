/*
 * Concrete adapter for the qryMenuLevel2 table with one shared instance, built with the
 * parameterless constructor when the type initializes. Instance therefore carries no caller
 * connection; the DatabaseConnection constructor gives a separate, bound adapter.
 */
using System.Data.SqlClient;
using System.Data.OleDb;

using RAD.AppFramework.Data;

using CYVETO.SQLAuditor.RAD.Common;

using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;


namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	public class qryMenuLevel2DataAdapter : qryMenuLevel2DataAdapterBase
	{
		// Create an instance of the DataAdapter
		private static qryMenuLevel2DataAdapter m_Instance = new qryMenuLevel2DataAdapter();
		
		public qryMenuLevel2DataAdapter(DatabaseConnection dbconnection) : base (dbconnection) {}
		public qryMenuLevel2DataAdapter() : base() {}

		public static qryMenuLevel2DataAdapter Instance
		{
			get
			{
				return m_Instance;
			}
		}
	}
}

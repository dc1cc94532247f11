/*
 * Concrete adapter for the index column list table with one shared instance. The static
 * constructor builds it once with the parameterless constructor, and callers that need their own
 * connection use the constructor that takes a DatabaseConnection.
 */
using System.Data.SqlClient;
using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	public class qrySchemaIndexColumnListDataAdapter : qrySchemaIndexColumnListDataAdapterBase
	{

		static private qrySchemaIndexColumnListDataAdapter m_Instance;

		public qrySchemaIndexColumnListDataAdapter(DatabaseConnection dbconnection):base(dbconnection)
		{
		}
		public qrySchemaIndexColumnListDataAdapter()
		{
		}

		static qrySchemaIndexColumnListDataAdapter()
		{
			m_Instance = new qrySchemaIndexColumnListDataAdapter();
		}
		/// <summary>
		/// Returns the single object made by the static constructor, shared by every caller.
		/// </summary>
		public static qrySchemaIndexColumnListDataAdapter Instance
		{
			get
			{
				return m_Instance;
			}
		}
	}
}

/*
 * Concrete adapter for the clustered index candidates table that adds a shared instance to the
 * base class. The static constructor builds that instance once, before the type is first used,
 * with the parameterless constructor, while the connection-taking constructor makes separate
 * adapters bound to a given connection.
 */
using System.Data.SqlClient;
using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	public class qrySchemaColumnsClusteredIndexCandidatesDataAdapter : qrySchemaColumnsClusteredIndexCandidatesDataAdapterBase
	{

		static private qrySchemaColumnsClusteredIndexCandidatesDataAdapter m_Instance;

		public qrySchemaColumnsClusteredIndexCandidatesDataAdapter(DatabaseConnection dbconnection):base(dbconnection)
		{
		}
		public qrySchemaColumnsClusteredIndexCandidatesDataAdapter()
		{
		}

		static qrySchemaColumnsClusteredIndexCandidatesDataAdapter()
		{
			m_Instance = new qrySchemaColumnsClusteredIndexCandidatesDataAdapter();
		}
		/// <summary>
		/// Every caller gets the same object, so any connection set on it is shared by all of them.
		/// </summary>
		public static qrySchemaColumnsClusteredIndexCandidatesDataAdapter Instance
		{
			get
			{
				return m_Instance;
			}
		}
	}
}

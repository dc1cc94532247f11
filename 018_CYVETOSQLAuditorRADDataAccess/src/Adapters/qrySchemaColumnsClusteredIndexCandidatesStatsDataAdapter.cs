/*
 * Adds one shared instance to the clustered-index-candidates statistics adapter. The static
 * constructor creates it once with the parameterless constructor, and Instance hands that same
 * object to every caller. The other constructor gives a caller its own adapter on a supplied
 * connection instead.
 */
using System.Data.OleDb;
using System.Data.SqlClient;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	public class qrySchemaColumnsClusteredIndexCandidatesStatsDataAdapter : qrySchemaColumnsClusteredIndexCandidatesStatsDataAdapterBase
	{
		//Private module variables and properties
		private static qrySchemaColumnsClusteredIndexCandidatesStatsDataAdapter m_Instance;
		//Constructors
		public qrySchemaColumnsClusteredIndexCandidatesStatsDataAdapter(DatabaseConnection dbconnection)
			: base(dbconnection)
		{
		}

		public qrySchemaColumnsClusteredIndexCandidatesStatsDataAdapter()
		{
		}

		static qrySchemaColumnsClusteredIndexCandidatesStatsDataAdapter()
		{
			// Built with no DatabaseConnection, unlike adapters created through the
			// connection-taking constructor.
			m_Instance = new qrySchemaColumnsClusteredIndexCandidatesStatsDataAdapter();
			
		}
		public static qrySchemaColumnsClusteredIndexCandidatesStatsDataAdapter Instance
		{
			get {return m_Instance;}
		}
	}
}

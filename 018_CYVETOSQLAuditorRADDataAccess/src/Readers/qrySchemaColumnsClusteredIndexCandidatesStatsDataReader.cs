/*
 * Adds no members; its empty constructor runs the base constructor, which creates the connection
 * that the statistics queries use.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
	using global::RAD.AppFramework.Data;
	using CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base;
		
	public class qrySchemaColumnsClusteredIndexCandidatesStatsDataReader : qrySchemaColumnsClusteredIndexCandidatesStatsDataReaderBase
	{
		public qrySchemaColumnsClusteredIndexCandidatesStatsDataReader()
		{
		}
	}
}

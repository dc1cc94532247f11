/*
 * One-table result set qrySchemaColumnsClusteredIndexCandidatesStats, with per-column counts and
 * an Int32 UniquePercentage. IsClusteredIndex and IsCandidate are Int16, while Allow_Nulls is
 * Boolean.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class qrySchemaColumnsClusteredIndexCandidatesStatsDataSet : RadDataSet
	{
		public qrySchemaColumnsClusteredIndexCandidatesStatsDataSet() : base(new RadDataTable("qrySchemaColumnsClusteredIndexCandidatesStats", "ObjectName:String,ColumnName:String,UniquePercentage:Int32,IsClusteredIndex:Int16,IsCandidate:Int16,UniqueCount:Int32,RecCount:Int32,EmptyNotNULLStringCount:Int32,Datatype:String,Length:Int32,Allow_Nulls:Boolean")) { }
	}
}

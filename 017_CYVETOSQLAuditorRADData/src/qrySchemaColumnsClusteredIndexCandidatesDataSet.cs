/*
 * One-table result set qrySchemaColumnsClusteredIndexCandidates, with owner, object name, column
 * Name and Datatype strings per row.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class qrySchemaColumnsClusteredIndexCandidatesDataSet : RadDataSet
	{
		public qrySchemaColumnsClusteredIndexCandidatesDataSet() : base(new RadDataTable("qrySchemaColumnsClusteredIndexCandidates", "ObjectOwner:String,ObjectName:String,Name:String,Datatype:String")) { }
	}
}

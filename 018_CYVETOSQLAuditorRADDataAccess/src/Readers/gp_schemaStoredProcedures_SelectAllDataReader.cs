/*
 * Adds no members; constructing it runs the base constructor, which creates the reader's
 * connection.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
	using global::RAD.AppFramework.Data;
	using CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base;
		
	public class gp_schemaStoredProcedures_SelectAllDataReader : gp_schemaStoredProcedures_SelectAllDataReaderBase
	{
		public gp_schemaStoredProcedures_SelectAllDataReader()
		{
		}
	}
}

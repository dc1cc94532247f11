/*
 * Adds no members; its empty constructor only triggers the base constructor, and that one creates
 * the database connection.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
	using global::RAD.AppFramework.Data;
	using CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base;
		
	public class gp_tblOptionStandardDescriptions_SelectAllDataReader : gp_tblOptionStandardDescriptions_SelectAllDataReaderBase
	{
		public gp_tblOptionStandardDescriptions_SelectAllDataReader()
		{
		}
	}
}

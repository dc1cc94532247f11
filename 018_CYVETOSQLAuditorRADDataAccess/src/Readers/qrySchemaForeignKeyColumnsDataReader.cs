/*
 * Public reader for foreign-key column rows, with every member taken unchanged from its base
 * class.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers 
{
	public class qrySchemaForeignKeyColumnsDataReader : CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base.qrySchemaForeignKeyColumnsDataReaderBase
	{
		public qrySchemaForeignKeyColumnsDataReader()
		{
		}
	}
}

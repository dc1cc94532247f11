/*
 * Inherits everything from its base reader; the empty constructor only runs the base one, which
 * sets up the connection.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
	using global::RAD.AppFramework.Data;
	using CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base;
		
	public class qryOptionStandardColumns_TimestampDataReader : qryOptionStandardColumns_TimestampDataReaderBase
	{
		public qryOptionStandardColumns_TimestampDataReader()
		{
		}
	}
}

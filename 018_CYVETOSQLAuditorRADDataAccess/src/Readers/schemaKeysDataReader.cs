/*
 * Adds no members; constructing it runs the base constructor, which creates the connection that
 * every Select call reuses.
 */
using RAD.AppFramework.QueryObjects;

using CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
	public class schemaKeysDataReader : schemaKeysDataReaderBase
	{
		#region Constructor
		public schemaKeysDataReader() 
		{
		}
		#endregion
	}
}

/*
 * Adds no members to its base reader; the empty constructor only runs the base constructor, so all
 * setup and behavior come from the base.
 */
using RAD.AppFramework.QueryObjects;

using CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
	public class gp_schemaStoredProceduresParameters_SelectAllDataReader : gp_schemaStoredProceduresParameters_SelectAllDataReaderBase
	{
		#region Constructor
		public gp_schemaStoredProceduresParameters_SelectAllDataReader() 
		{
		}
		#endregion
	}
}

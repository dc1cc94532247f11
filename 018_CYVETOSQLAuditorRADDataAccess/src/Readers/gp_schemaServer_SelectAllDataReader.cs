
/*
 * Exposes the server reader under its public name, adding only a constructor that runs the base
 * one, which creates the connection.
 */
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
	public class gp_schemaServer_SelectAllDataReader : Base.gp_schemaServer_SelectAllDataReaderBase
	{
		#region Constructors

		public gp_schemaServer_SelectAllDataReader() : base() {}
		#endregion
	}
}

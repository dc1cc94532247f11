/*
 * Concrete reader that adds nothing and exposes gp_tblOptions_SelectAllDataReaderBase unchanged in
 * the Readers namespace.
 */
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
	public class gp_tblOptions_SelectAllDataReader : gp_tblOptions_SelectAllDataReaderBase
	{
		// Constructors.
		public gp_tblOptions_SelectAllDataReader()
		{
		}
	}
}

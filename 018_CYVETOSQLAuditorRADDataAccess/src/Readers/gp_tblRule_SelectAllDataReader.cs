
/*
 * Exposes the rule reader under its public name, adding only a constructor that calls the base
 * constructor.
 */
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
	public class gp_tblRule_SelectAllDataReader : Base.gp_tblRule_SelectAllDataReaderBase
	{
		#region Constructors

		public gp_tblRule_SelectAllDataReader() : base() {}
		#endregion
	}
}

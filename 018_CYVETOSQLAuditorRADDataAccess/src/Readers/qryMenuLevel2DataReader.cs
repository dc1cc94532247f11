
/*
 * Exposes the menu reader under its public name, with a constructor that only calls the base one.
 */
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
	public class qryMenuLevel2DataReader : Base.qryMenuLevel2DataReaderBase
	{
		#region Constructors

		public qryMenuLevel2DataReader() : base() {}
		#endregion
	}
}

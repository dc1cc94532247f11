/*
 * Adds nothing to the base reader; it offers the same reader under a name without the Base suffix.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
	public class viewschemaServerDataReader : CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base.viewschemaServerDataReaderBase
	{
		#region Constructors

		public viewschemaServerDataReader() 
		{
		}

		#endregion
	}
}

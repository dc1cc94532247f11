namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
	/// <summary>
	/// Summary description for viewschemaKeysDataReader.
	/// </summary>
	public class viewschemaKeysDataReader : CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base.viewschemaKeysDataReaderBase
	{
		/// <summary>
		/// Only extends the base reader. The constructor adds nothing.
		/// </summary>
		public viewschemaKeysDataReader()
		{
			
		}
	}
}

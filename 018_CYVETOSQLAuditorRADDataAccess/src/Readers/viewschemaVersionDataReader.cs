namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
	/// <summary>
	/// Summary description for viewschemaVersionDataReader.
	/// </summary>
	public class viewschemaVersionDataReader : CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base.viewschemaVersionDataReaderBase
	{
		/// <summary>
		/// Only extends the base reader. The constructor adds nothing.
		/// </summary>
		public viewschemaVersionDataReader()
		{
			
		}
	}
}

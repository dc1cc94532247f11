namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
	/// <summary>
	/// Summary description for viewschemaViewsDataReader.
	/// </summary>
	public class viewschemaViewsDataReader : CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base.viewschemaViewsDataReaderBase
	{
		/// <summary>
		/// Only extends the base reader. The constructor adds nothing.
		/// </summary>
		public viewschemaViewsDataReader()
		{
			
		}
	}
}

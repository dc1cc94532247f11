namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
	/// <summary>
	/// Summary description for viewschemaRulesDataReader.
	/// </summary>
	public class viewschemaRulesDataReader : Base.viewschemaRulesDataReaderBase
	{
		/// <summary>
		/// Adds nothing; all behaviour comes from the base reader.
		/// </summary>
		public viewschemaRulesDataReader()
		{
		}
	}
}

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
	/// <summary>
	/// Summary description for viewtblRuleExceptDataReader.
	/// </summary>
	public class viewtblRuleExceptDataReader : CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base.viewtblRuleExceptDataReaderBase
	{
		/// <summary>
		/// Only extends the base reader. The constructor adds nothing.
		/// </summary>
		public viewtblRuleExceptDataReader()
		{
			
		}
	}
}

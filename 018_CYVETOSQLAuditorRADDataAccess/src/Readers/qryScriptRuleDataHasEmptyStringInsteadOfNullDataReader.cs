using System.Data.OleDb;
using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
	/// <summary>
	/// Concrete reader kept separate from the base so that custom members can be added here without
	/// touching the base file.
	/// </summary>
	public class qryScriptRuleDataHasEmptyStringInsteadOfNullDataReader : CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base.qryScriptRuleDataHasEmptyStringInsteadOfNullDataReaderBase
	{
		//A default constructor is needed because the custom reader manager only instantiates default constructors
		public qryScriptRuleDataHasEmptyStringInsteadOfNullDataReader() : base()
		{
		}
	}
}

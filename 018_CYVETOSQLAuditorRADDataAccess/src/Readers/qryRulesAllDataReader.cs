using System.Data.OleDb;
using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
	/// <summary>
	/// Concrete reader over the base of the same name; only the parameterless constructor is
	/// required here.
	/// </summary>
	public class qryRulesAllDataReader : CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base.qryRulesAllDataReaderBase
	{
		//A default constructor is needed because the custom reader manager only instantiates default constructors
		public qryRulesAllDataReader() : base()
		{
		}
	}
}

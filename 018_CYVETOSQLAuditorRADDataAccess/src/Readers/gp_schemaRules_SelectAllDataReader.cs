using System.Data.OleDb;
using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
	/// <summary>
	/// Concrete reader for schema rules, instantiated through its default constructor.
	/// </summary>
	public class gp_schemaRules_SelectAllDataReader : CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base.gp_schemaRules_SelectAllDataReaderBase
	{
		//A default constructor is needed because the custom reader manager only instantiates default constructors
		public gp_schemaRules_SelectAllDataReader() : base()
		{
		}
	}
}

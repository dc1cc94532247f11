using System.Data.OleDb;
using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
	/// <summary>
	/// Concrete reader for user-defined data types. Its parameterless constructor is what the
	/// reader manager calls.
	/// </summary>
	public class gp_schemaUserDataTypes_SelectAllDataReader : CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base.gp_schemaUserDataTypes_SelectAllDataReaderBase
	{
		//A default constructor is needed because the custom reader manager only instantiates default constructors
		public gp_schemaUserDataTypes_SelectAllDataReader() : base()
		{
		}
	}
}

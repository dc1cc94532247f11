using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.DataAccess;
using CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
	/// <summary>
	/// Class: gp_schemaUserDefinedFunctions_DataReader
	/// Note: This class is a subclasses of a base class. Please put any business logic
	/// that is specific to this class in this class, any business logic that is applicable
	/// to all similar tables should go in the base class.
	/// </summary>
	public class gp_schemaUserDefinedFunctions_SelectAllDataReader : gp_schemaUserDefinedFunctions_SelectAllDataReaderBase
	{
		/// <summary>
		/// This constructor adds nothing; logic specific to user-defined functions belongs in this
		/// class.
		/// </summary>
		public gp_schemaUserDefinedFunctions_SelectAllDataReader()
		{
		}
	}
}

using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.DataAccess;
using CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
	/// <summary>
	/// Class: qryMenuLevel1DataReader
	/// Note: This class is a subclasses of a base class. Please put any business logic
	/// that is specific to this class in this class, any business logic that is applicable
	/// to all similar tables should go in the base class.
	/// </summary>
	public class qryMenuLevel1DataReader : qryMenuLevel1DataReaderBase
	{
		/// <summary>
		/// All behaviour comes from the base class, so menu-specific logic should be added here and
		/// not in the base.
		/// </summary>
		public qryMenuLevel1DataReader()
		{
		}
	}
}

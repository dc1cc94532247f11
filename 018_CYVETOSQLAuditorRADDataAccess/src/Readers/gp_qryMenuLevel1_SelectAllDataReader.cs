using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
	/// <summary>
	/// Strongly typed DataReader for gp_qryMenuLevel1_SelectAll stored procedure.
	/// </summary>
	public class gp_qryMenuLevel1_SelectAllDataReader : gp_qryMenuLevel1_SelectAllDataReaderBase
	{
		#region Constructor

		/// <summary>
		/// Adds nothing to the base class; the constructor runs the base connection setup.
		/// </summary>
		public gp_qryMenuLevel1_SelectAllDataReader() : base()
		{
		}

		#endregion

	}

}

/*
 * Concrete reader for gp_tblMenu_SelectAll; it takes everything from its base class and declares
 * nothing else.
 */
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using System.Data.OleDb;

using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
	///<summary>
	///DataReader class for gp_tblMenu_SelectAll
	///</summary>
	public class gp_tblMenu_SelectAllDataReader : gp_tblMenu_SelectAllDataReaderBase
	{
		/// <summary>
		/// Chains implicitly to the base parameterless constructor.
		/// </summary>
		public gp_tblMenu_SelectAllDataReader()
		{
		}
	}
}

/*
 * Adds nothing to viewschemaColumnsDataReaderBase; the base constructor still creates the
 * connection, and then SelectAll or SelectByQuery and Read work as in the base.
 */
using System.Data.SqlTypes;
using RAD.AppFramework;
using RAD.AppFramework.QueryObjects;
using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base;
namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
	public class viewschemaColumnsDataReader : viewschemaColumnsDataReaderBase
	{
		#region Default ( Empty ) Class Constructor
		public viewschemaColumnsDataReader()
		{
		}
		#endregion // End of Default ( Empty ) Class Constructor
	}
}

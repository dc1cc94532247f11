using System.Data.SqlTypes;
using System.Data.Common;
using System.Data.OleDb;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;

using CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
	/// <summary>
	/// The gp_schemaVersionTemp_SelectAllDataReader class sets up the DataReader functionality for _SelectAll.
	/// You should define any custom methods in this class.
	/// </summary> 
	public class gp_schemaVersionTemp_SelectAllDataReader : gp_schemaVersionTemp_SelectAllDataReaderBase
	{
	} //End of class gp_schemaVersionTemp_SelectAllDataReader
}

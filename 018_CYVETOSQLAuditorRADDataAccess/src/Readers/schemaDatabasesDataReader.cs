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
	/// The schemaDatabasesDataReader class sets up the DataReader functionality for schemaDatabases.
	/// You should define any custom methods in this class.
	/// </summary> 
	public class schemaDatabasesDataReader : schemaDatabasesDataReaderBase
	{
	} //End of class schemaDatabasesDataReader
}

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
	/// The qrySchemaRelationColumnListReferencingDataReader class sets up the DataReader functionality for qrySchemaRelationColumnListReferencing.
	/// You should define any custom methods in this class.
	/// </summary> 
	public class qrySchemaRelationColumnListReferencingDataReader : qrySchemaRelationColumnListReferencingDataReaderBase
	{
	} //End of class qrySchemaRelationColumnListReferencingDataReader
}

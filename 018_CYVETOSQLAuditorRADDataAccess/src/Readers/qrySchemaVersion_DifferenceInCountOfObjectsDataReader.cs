/*
 * Concrete reader deriving from qrySchemaVersion_DifferenceInCountOfObjectsDataReaderBase whose
 * only member is a constructor, so selection and field access are inherited.
 */
using System.Data.SqlTypes;
using System.Data.OleDb;


using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.DataAccess;
using CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
    {
	/// <summary>
	/// Summary description for qrySchemaVersion_DifferenceInCountOfObjectsDataReader.
	/// </summary>
	public class qrySchemaVersion_DifferenceInCountOfObjectsDataReader : qrySchemaVersion_DifferenceInCountOfObjectsDataReaderBase
		{
		/// <summary>
		/// Body is empty, and the implicit base() call does all of the initialisation.
		/// </summary>
		public qrySchemaVersion_DifferenceInCountOfObjectsDataReader()
			{
			}
		}
    }

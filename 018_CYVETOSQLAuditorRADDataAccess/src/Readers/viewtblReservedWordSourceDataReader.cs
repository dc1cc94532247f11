/*
 * Concrete reader deriving from viewtblReservedWordSourceDataReaderBase whose only member is a
 * constructor, so all of its reading behaviour is inherited.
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
	/// Summary description for viewtblReservedWordSourceDataReader.
	/// </summary>
	public class viewtblReservedWordSourceDataReader : viewtblReservedWordSourceDataReaderBase
		{
		/// <summary>
		/// Empty, since the base parameterless constructor runs implicitly first.
		/// </summary>
		public viewtblReservedWordSourceDataReader()
			{
			}
		}
    }

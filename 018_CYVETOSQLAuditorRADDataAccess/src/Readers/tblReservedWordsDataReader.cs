using System.Data.SqlClient;
using System.Data.OleDb;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
	/// <summary>
	/// Concrete DataReader class extending the <see cref="tblReservedWordsDataReaderBase" /> class.
	/// This is where to define whether to use the database or some other means of retrieving the
	/// results as DataRecords.
	/// </summary>
	public class tblReservedWordsDataReader : tblReservedWordsDataReaderBase
	{	/// <summary>
		/// Default public constructor for creating an instance of the <see cref="tblReservedWordsDataReader" /> class.
		/// </summary>
		public tblReservedWordsDataReader(): base()
		{
			
		}		
	}
}

/*
 * Concrete reader whose typed getters, null checks and select methods all come from its base
 * class.
 */
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using System.Data.OleDb;

using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
	///<summary>
	///DataReader class for qrySchemaColumnsForeignKeyCandidates
	///</summary>
	public class qrySchemaColumnsForeignKeyCandidatesDataReader : qrySchemaColumnsForeignKeyCandidatesDataReaderBase
	{
		/// <summary>
		/// The base constructor runs first and creates the connection through CommonFactory.
		/// </summary>
		public qrySchemaColumnsForeignKeyCandidatesDataReader()
		{
		}
	}
}

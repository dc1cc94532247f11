/*
 * Adds no members, so all behaviour comes from qryValidateUserDefinedFunctionNameDataReaderBase.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
	using System.Data.OleDb;
	using System.Data.SqlClient;
	using global::RAD.AppFramework.Data;
	using global::RAD.AppFramework.QueryObjects;
	using CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base;
		
	
	
	public class qryValidateUserDefinedFunctionNameDataReader : qryValidateUserDefinedFunctionNameDataReaderBase
	{
	}
}

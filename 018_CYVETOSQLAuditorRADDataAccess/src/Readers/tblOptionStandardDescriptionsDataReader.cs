/*
 * Instantiable reader over tblOptionStandardDescriptionsDataReaderBase: after SelectAll,
 * SelectByQuery or SelectByID, read ID, StandardName and Description for each row.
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
	/// Summary description for tblOptionStandardDescriptionsDataReader.
	/// </summary>
	public class tblOptionStandardDescriptionsDataReader : tblOptionStandardDescriptionsDataReaderBase
		{
		/// <summary>
		/// Implicit base() creates the connection from CommonFactory before any Select call runs.
		/// </summary>
		public tblOptionStandardDescriptionsDataReader()
			{
			}
		}
	}

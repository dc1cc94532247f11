/*
 * Instantiable subclass of gp_schemaIndexes_SelectAllDataReaderBase that declares nothing beyond a
 * constructor, so its query and column members come from the base.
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
	/// Summary description for gp_schemaIndexes_SelectAllDataReader.
	/// </summary>
	public class gp_schemaIndexes_SelectAllDataReader : gp_schemaIndexes_SelectAllDataReaderBase
		{
		/// <summary>
		/// Runs the base parameterless constructor implicitly, and no extra setup happens here.
		/// </summary>
		public gp_schemaIndexes_SelectAllDataReader()
			{
			}
		}
    }

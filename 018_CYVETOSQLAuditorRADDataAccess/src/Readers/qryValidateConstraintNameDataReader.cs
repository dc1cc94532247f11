/*
 * Instantiable subclass of qryValidateConstraintNameDataReaderBase that declares only a
 * constructor, so all of its query and column members are inherited.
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
	/// Summary description for qryValidateConstraintNameDataReader.
	/// </summary>
	public class qryValidateConstraintNameDataReader : qryValidateConstraintNameDataReaderBase
		{
		/// <summary>
		/// Empty, since the base class's parameterless constructor runs implicitly before this
		/// body.
		/// </summary>
		public qryValidateConstraintNameDataReader()
			{
			}
		}
    }

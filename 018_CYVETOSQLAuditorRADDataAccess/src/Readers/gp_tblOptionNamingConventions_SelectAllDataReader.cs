/*
 * Adds nothing but a public parameterless constructor to its base, so selection, column lookup and
 * typed reads all come from the base reader.
 */
using RAD;
using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.DataAccess;
using System.Data.OleDb;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers 
{
	public class gp_tblOptionNamingConventions_SelectAllDataReader : Base.gp_tblOptionNamingConventions_SelectAllDataReaderBase
	{
        public gp_tblOptionNamingConventions_SelectAllDataReader()
        {
        }
    }
}

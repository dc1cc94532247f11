/*
 * Public, concrete reader type over gp_tblOptionsDataType_SelectAllDataReaderBase. It declares no
 * members of its own, so everything it exposes is inherited from that base.
 */
using System.Data.OleDb;
using RAD.AppFramework;
using RAD.AppFramework.QueryObjects;
using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base;
using CYVETO.SQLAuditor.RAD.DataAccess.Readers;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
  public class gp_tblOptionsDataType_SelectAllDataReader : CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base.gp_tblOptionsDataType_SelectAllDataReaderBase
  {
                                                          
  	public gp_tblOptionsDataType_SelectAllDataReader() : base()
	{
	}
  }
}

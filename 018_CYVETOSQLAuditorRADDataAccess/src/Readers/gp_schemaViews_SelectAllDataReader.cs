/*
 * Concrete reader type that takes all its behaviour from its base class and adds no members.
 */
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using System.Data.OleDb;

using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
	///<summary>
	///DataReader class for gp_schemaViews_SelectAll
	///</summary>
	public class gp_schemaViews_SelectAllDataReader : gp_schemaViews_SelectAllDataReaderBase
	{
		/// <summary>
		/// The base parameterless constructor runs implicitly before this empty body.
		/// </summary>
		public gp_schemaViews_SelectAllDataReader()
		{
		}
	}
}

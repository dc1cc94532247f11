/*
 * Holds one five-column table whose column list is the same as the defaults data set's.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class gp_schemaRules_SelectAllDataSet : RadDataSet
	{
		public gp_schemaRules_SelectAllDataSet() : base(new RadDataTable("gp_schemaRules_SelectAll", "Name:String,Owner:String,CreateDate:DateTime,Text:String,SQLScript:String")) { }
	}
}

/*
 * Holds one five-column table whose column list matches the rules data set's exactly, under
 * another table name.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class gp_schemaDefaults_SelectAllDataSet : RadDataSet
	{
		public gp_schemaDefaults_SelectAllDataSet() : base(new RadDataTable("gp_schemaDefaults_SelectAll", "Name:String,Owner:String,CreateDate:DateTime,Text:String,SQLScript:String")) { }
	}
}

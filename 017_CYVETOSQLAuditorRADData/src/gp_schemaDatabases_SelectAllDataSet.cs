/*
 * Holds one eight-column table of String names, a Boolean DatabaseCurrent flag, two Int32 counters
 * and a DateTime LastProcessedDate.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class gp_schemaDatabases_SelectAllDataSet : RadDataSet
	{
		public gp_schemaDatabases_SelectAllDataSet() : base(new RadDataTable("gp_schemaDatabases_SelectAll", "DatabaseServer:String,DatabaseName:String,DatabaseCurrent:Boolean,Version:String,Collation:String,TimesProcessed:Int32,SecondsAverage:Int32,LastProcessedDate:DateTime")) { }
	}
}
